' Reads and inserts company types (TipoEmpresa rows). The lookups obtain an IDataBase from
' LocalizadorAccesoDatos, query into a plain DataSet and merge the rows into a new DsTipoEmpresa.
' The save path uses the IDataBase the caller passes and goes through GuardarTipoEmpresa, which
' only ever inserts.
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace audConfiguracionEmpresa
Public Class audDaoTipoEmpresa
    Implements IaudDaoTipoEmpresa


    ''' <summary>
    ''' Returns the matching row, or an empty TblTipoEmpresa if no type has that id.
    ''' </summary>
    Public Function ConsultarTipoEmpresasPoridTipoEmpresa(idTipoEmpresa As Integer) As DsTipoEmpresa Implements IaudDaoTipoEmpresa.ConsultarTipoEmpresasPoridTipoEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM TipoEmpresa WHERE idTipoEmpresa = @idTipoEmpresa"

        Dim dsResultado As New DsTipoEmpresa
        Dim ds As New DataSet
        Dim arrParam(0) As CmdParameter

        arrParam(0) = New CmdParameter("@idTipoEmpresa", idTipoEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblTipoEmpresa.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Inserts only when the first row's id is 0; any other id is ignored. The function returns
    ''' the new id after an insert, and 0 otherwise. The new id is also written into the row.
    ''' </summary>
    Public Function GuardarTipoEmpresa(tipoE As DsTipoEmpresa, db As IDataBase) As Integer Implements IaudDaoTipoEmpresa.GuardarTipoEmpresa

        If tipoE.TblTipoEmpresa(0).idTipoEmpresa = 0 Then
            Return Me.InsertarTipoEmpresa(tipoE, db)
        End If
    End Function

    ''' <summary>
    ''' Sends only nombreTipoEmpresa, so no other value from the row is written. The key comes back
    ''' from SCOPE_IDENTITY() in the same batch as the insert, so it belongs to this insert, and
    ''' CInt converts its decimal result.
    ''' </summary>
    Private Function InsertarTipoEmpresa(tipoEmpresa As DsTipoEmpresa, db As IDataBase) As Integer

        Dim sql As String = "INSERT INTO TipoEmpresa (" &
            "	nombreTipoEmpresa" &
            ") VALUES(" &
            "	@nombreTipoEmpresa); SELECT SCOPE_IDENTITY(); "

        Dim id As Integer
        Dim arrParam(0) As CmdParameter
        arrParam(0) = New CmdParameter("@nombreTipoEmpresa", tipoEmpresa.TblTipoEmpresa(0).nombreTipoEmpresa)
        id = CInt(db.ExecuteScalar(sql, CommandType.Text, arrParam))
        tipoEmpresa.TblTipoEmpresa(0).idTipoEmpresa = id
        Return id

    End Function

    ''' <summary>
    ''' Looks up types by exact name and returns every matching row; an empty table means no type
    ''' has that name.
    ''' </summary>
    Public Function ConsultarTipoEmpresasPornombreTipoEmpresa(nombreTipoEmpresa As String) As DsTipoEmpresa Implements IaudDaoTipoEmpresa.ConsultarTipoEmpresasPornombreTipoEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM TipoEmpresa WHERE nombreTipoEmpresa = @nombreTipoEmpresa"

        Dim dsResultado As New DsTipoEmpresa
        Dim ds As New DataSet
        Dim arrParam(0) As CmdParameter

        arrParam(0) = New CmdParameter("@nombreTipoEmpresa", nombreTipoEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblTipoEmpresa.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Loads the whole table, in no set order, using the ExecuteQuery overload that takes no
    ''' parameter array because the query has no placeholders.
    ''' </summary>
    Function ConsultarTipoEmpresa() As DsTipoEmpresa Implements IaudDaoTipoEmpresa.ConsultarTipoEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM TIPOEMPRESA"

        Dim dsResultado As New DsTipoEmpresa
        Dim ds As New DataSet

        db.ExecuteQuery(ds, sql, CommandType.Text)
        dsResultado.TblTipoEmpresa.Merge(ds.Tables(0))
        Return dsResultado
    End Function
End Class
End Namespace
