Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.SqlClient

Namespace ConfiguracionEmpresa

''' <summary>
''' Data access for Correo rows and for ContactoEmpresa rows, both through IDataBase with named
''' CmdParameter values. GuardarCorreo and EliminarCorreo use the db passed in by the caller. The
''' queries and the contact methods each fetch their own db from LocalizadorAccesoDatos.
''' </summary>
Public Class DaoCorreo
Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo

#Region "DaoCorreo save"

''' <summary>
''' Same rule as GuardarCargo: only row 0 is used, a null or non-positive idCorreo inserts, a
''' positive one updates, and the id is returned.
''' </summary>
Public Function GuardarCorreo(ByVal correo As DsCorreo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.GuardarCorreo
      ' The null check must come first: reading idCorreo from a typed row whose column is null
      ' throws. For example, null, 0 or -1 inserts a new row, while 7 updates row 7.
      If (Not correo.TblCorreo(0).IsidCorreoNull) Then
         If (correo.TblCorreo(0).idCorreo > 0) Then
            Return Me.ActualizarCorreo(correo, db)
         Else
            Return Me.InsertarCorreo(correo, db)
         End If
      Else
         Return Me.InsertarCorreo(correo, db)
      End If
   End Function

   ''' <summary>
   ''' Sends only idFuncionario and direccionCorreo; the database assigns idCorreo.
   ''' </summary>
   Private Function InsertarCorreo(ByVal correo As DsCorreo, ByVal db As IDataBase) As Integer
      ' The trailing SELECT SCOPE_IDENTITY() returns the identity created by this insert, and
      ' ExecuteScalar reads it as the first column of the first row.
      Dim sql As String = "INSERT INTO Correo (" & _
            "	idFuncionario," & _
            "	direccionCorreo" & _
             ") VALUES(" & _
            "	@idFuncionario," & _
            "	@direccionCorreo" & _
             "); SELECT SCOPE_IDENTITY(); "

      ' VB array bounds are upper bounds, so (1) gives two slots, one per placeholder.
      Dim params() As CmdParameter = New CmdParameter(1) {}

      params(0) = New CmdParameter("@idFuncionario", correo.TblCorreo(0).idFuncionario)
      params(1) = New CmdParameter("@direccionCorreo", correo.TblCorreo(0).direccionCorreo)

      Dim id As Integer
      ' Requires TblCorreo to hold at least one row, since row 0 is read both before and after the
      ' call.
      id = Db.ExecuteScalar(sql, CommandType.Text, params)
      ' Writes the new key back so the caller's row carries it.
      correo.TblCorreo(0).idCorreo = id
      Return id
   End Function
   ''' <summary>
   ''' Returns the existing id even when no row matched it.
   ''' </summary>
   Private Function ActualizarCorreo(ByVal correo As DsCorreo, ByVal db As IDataBase) As Integer
      ' Overwrites every non-key column, so row 0 must carry the full current values, not just the
      ' changed ones.
      Dim sql As String = "UPDATE Correo SET" & _
            " idFuncionario = @idFuncionario," & _
            " direccionCorreo = @direccionCorreo WHERE idCorreo = @idCorreo"

      ' Upper bound 2 gives three parameters, matching the three placeholders including the key.
      Dim params() As CmdParameter = New CmdParameter(2) {}

      params(0) = New CmdParameter("@idCorreo", correo.TblCorreo(0).idCorreo)
      params(1) = New CmdParameter("@idFuncionario", correo.TblCorreo(0).idFuncionario)
      params(2) = New CmdParameter("@direccionCorreo", correo.TblCorreo(0).direccionCorreo)

      ' The affected-row count is discarded here.
      db.ExecuteCommand(sql, CommandType.Text, params)

      Return correo.TblCorreo(0).idCorreo
   End Function

#End Region

#Region "DaoCorreo get"

   Public Function ConsultarCorreoPoridCorreo(ByVal idCorreo As Integer) As DsCorreo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ConsultarCorreoPoridCorreo
      ' Queries take their connection from the locator rather than from a caller-supplied db.
      Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

      Dim sql As String = "SELECT * FROM Correo WHERE idCorreo = @idCorreo "

      Dim ds As New DsCorreo
      Dim dataSet As New DataSet()

      Dim params() As CmdParameter = New CmdParameter(0) {}

      params(0) = New CmdParameter("@idCorreo", idCorreo)

      ' ExecuteQuery fills dataSet; Tables(0) is the result of the single SELECT.
      db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

      ' Merge copies the untyped result into the typed table by column name. No match leaves
      ' TblCorreo empty, not Nothing, so callers test Count rather than checking for Nothing.
      ds.TblCorreo.Merge(dataSet.Tables(0))

      Return ds
   End Function

   Public Function ConsultarCorreoPoridFuncionario(ByVal idFuncionario As Integer) As DsCorreo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ConsultarCorreoPoridFuncionario
      Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

      ' Ordered by idCorreo so repeated calls list the addresses in the same order.
      Dim sql As String = "SELECT * FROM Correo WHERE idFuncionario = @idFuncionario" & _
      " ORDER BY idCorreo"

      Dim ds As New DsCorreo
      Dim dataSet As New DataSet()

      Dim params() As CmdParameter = New CmdParameter(0) {}

      params(0) = New CmdParameter("@idFuncionario", idFuncionario)

      db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

      ' An employee with no addresses gives an empty TblCorreo.
      ds.TblCorreo.Merge(dataSet.Tables(0))

      Return ds
   End Function

   ''' <summary>
   ''' The query does not limit the result to one row, so callers should read Count rather than
   ''' assume a single match.
   ''' </summary>
   Public Function ConsultarCorreoPordireccionCorreoAndidFuncionario(ByVal direccionCorreo As String, ByVal idFuncionario As Integer) As DsCorreo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ConsultarCorreoPordireccionCorreoAndidFuncionario
      Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

      ' Exact match on both the address and the funcionario.
      Dim sql As String = "SELECT * FROM Correo WHERE " & _
			"direccionCorreo = @direccionCorreo " & _
			" AND idFuncionario = @idFuncionario"

      Dim ds As New DsCorreo
      Dim dataSet As New DataSet()

      Dim params() As CmdParameter = New CmdParameter(1) {}

      params(0) = New CmdParameter("@direccionCorreo", direccionCorreo)
      params(1) = New CmdParameter("@idFuncionario", idFuncionario)

      db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

      ' Zero rows means this address is not stored for this funcionario.
      ds.TblCorreo.Merge(dataSet.Tables(0))

      Return ds
   End Function
#End Region

''' <summary>
''' The delete is keyed only on idCorreo and uses the caller's db. The affected count is not
''' returned, so an unknown id completes without any signal.
''' </summary>
Public Sub EliminarCorreo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.EliminarCorreo
         Dim sql As String = "DELETE FROM Correo WHERE idCorreo = @idCorreo"

         Dim params() As CmdParameter = New CmdParameter(0) {}

         params(0) = New CmdParameter("@idCorreo", id)

         db.ExecuteCommand(sql, CommandType.Text, params)
      End Sub

#Region "DaoContacto Empresa"


''' <summary>
''' Returns the number of affected rows, 1 on success, not the new idContacto. Uses its own db from
''' the locator, not one supplied by the caller.
''' </summary>
Public Function AgregaContacto(ByVal idEmpresa As Integer, ByVal Contacto As String, ByVal Telefonos As String, ByVal Cargo As String) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.AgregaContacto

    ' Contact methods ignore any caller connection and always use the locator's.
    Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

    ' There is no SELECT SCOPE_IDENTITY in this batch, so the new idContacto must be found
    ' afterwards, for example through ConsultaContactoPorEmpresa.
    Dim sql As String = "INSERT INTO ContactoEmpresa(idEmpresa, nombreContacto, telefonos, cargo) VALUES " & _
    "(@idEmpresa, @nombreContacto, @telefonos, @cargo) "

    Dim params() As CmdParameter = New CmdParameter(3) {}
    params(0) = New CmdParameter("@idEmpresa", idEmpresa)
    params(1) = New CmdParameter("@nombreContacto", Contacto)
    ' IIf returns Object, so DBNull and the string can share one argument. Empty or Nothing phones
    ' are stored as NULL.
    params(2) = New CmdParameter("@telefonos", IIf(Telefonos = "", DBNull.Value, Telefonos))
    ' Cargo follows the same rule as telefonos: "" or Nothing compares equal to "" in VB, so both
    ' become DBNull.
    params(3) = New CmdParameter("@cargo", IIf(Cargo = "", DBNull.Value, Cargo))

    Return db.ExecuteNonQuery(sql, CommandType.Text, params)


End Function

''' <summary>
''' Returns the affected-row count from ExecuteNonQuery.
''' </summary>
Public Function ActualizaContacto(ByVal id As Integer, ByVal Contacto As String, ByVal Telefonos As String, ByVal Cargo As String) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ActualizaContacto

    Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

    ' idEmpresa is not updated, so a contact stays with its empresa.
    Dim sql As String = "UPDATE ContactoEmpresa  SET nombreContacto = @nombreContacto, telefonos = @telefonos, " & _
    "cargo = @cargo " & _
    "WHERE idContacto = @id"

    ' Four slots for the three SET values plus the key.
    Dim params() As CmdParameter = New CmdParameter(3) {}
    params(0) = New CmdParameter("@nombreContacto", Contacto)
    ' Here empty strings are written as given, not turned into NULL as AgregaContacto does.
    params(1) = New CmdParameter("@telefonos", Telefonos)
    params(2) = New CmdParameter("@cargo", Cargo)
    ' @id names the WHERE key; it is bound by name, so its slot position does not matter.
    params(3) = New CmdParameter("@id", id)


    ' 0 means no contact has this id.
    Return db.ExecuteNonQuery(sql, CommandType.Text, params)


End Function


''' <summary>
''' Removes a single contact by key; the count is returned so the caller can tell a hit from a miss.
''' </summary>
Public Function EliminaContacto(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.EliminaContacto

    Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

    Dim sql As String = "DELETE FROM ContactoEmpresa WHERE idContacto = @id"

    Dim params() As CmdParameter = New CmdParameter(0) {}
    params(0) = New CmdParameter("@id", id)


    ' 0 means nothing was deleted.
    Return db.ExecuteNonQuery(sql, CommandType.Text, params)


End Function

''' <summary>
''' Returns an untyped DataSet whose Tables(0) holds every column of the matching contacts. There is
''' no ORDER BY, so row order is not fixed between calls.
''' </summary>
Public Function ConsultaContactoPorEmpresa(ByVal idEmpresa As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ConsultaContactoPorEmpresa
    Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
    Dim sql As String = "SELECT * FROM ContactoEmpresa WHERE idEmpresa = @idEmpresa"
    Dim ds As DataSet = New DataSet


    Dim params() As CmdParameter = New CmdParameter(0) {}

    params(0) = New CmdParameter("@idEmpresa", idEmpresa)

    ' The DataSet is filled directly and returned as is, with no merge into a typed table.
    db.ExecuteQuery(ds, sql, CommandType.Text, params)

    Return ds

End Function

''' <summary>
''' Looks up contacts by idContacto. No match gives a DataSet whose Tables(0) has columns but zero
''' rows.
''' </summary>
Public Function ConsultaContactoPorContacto(ByVal id As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCorreo.ConsultaContactoPorContacto


    Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
    Dim sql As String = "SELECT * FROM ContactoEmpresa WHERE idContacto = @idContacto"
    Dim ds As DataSet = New DataSet


    Dim params() As CmdParameter = New CmdParameter(0) {}

    params(0) = New CmdParameter("@idContacto", id)

    ' The parameter name @idContacto matches the placeholder; a mismatch would fail at execution
    ' time.
    db.ExecuteQuery(ds, sql, CommandType.Text, params)

    Return ds

End Function
#End Region
End Class
End Namespace
