' Data access for the Empresa table and the tables joined to it. Read methods get their own
' IDataBase from LocalizadorAccesoDatos. Each runs parameterised SQL into a plain DataSet and
' merges its first table into a new typed DsEmpresa. Write methods (GuardarEmpresa,
' EliminarEmpresa) instead use the IDataBase the caller passes in, so they run on whatever
' connection the caller holds. Each write works only on row 0 of the given DsEmpresa.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace ConfiguracionEmpresa
Public Class DaoEmpresa
    Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa
  
    Public Function ConsultarEmpresa() As DsEmpresa.TblEmpresaDataTable Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ConsultarEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Only companies with pertenecePlan = 0 are returned; rows flagged otherwise are skipped.
        Dim sql As String = "SELECT * FROM Empresa WHERE pertenecePlan = 0"
        Dim TblEmpresa As New DsEmpresa
        Dim Salida As New DataSet
        db.ExecuteQuery(Salida, sql, CommandType.Text)
        ' Merge copies the rows of the untyped result into the typed table. An empty result gives
        ' an empty typed table, not Nothing.
        TblEmpresa.TblEmpresa.Merge(Salida.Tables(0))

        Return TblEmpresa.TblEmpresa
    End Function

    ''' <summary>
    ''' Matches the name exactly as stored, through a parameter, so quotes in the name cannot break
    ''' the SQL. No match gives an empty table; duplicate names give several rows.
    ''' </summary>
    Public Function ObtenerEmpresaPorNombre(ByVal nombreEmpresa As String) As DsEmpresa.TblEmpresaDataTable Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ObtenerEmpresaPorNombre
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM Empresa WHERE nombreEmpresa = @NombreEmpresa"
        Dim TblEmpresa As New DsEmpresa
        Dim Salida As New DataSet
        Dim parameters() As CmdParameter = {New CmdParameter("@NombreEmpresa", nombreEmpresa)}
        db.ExecuteQuery(Salida, sql, CommandType.Text, parameters)
        TblEmpresa.TblEmpresa.Merge(Salida.Tables(0))

        Return TblEmpresa.TblEmpresa
    End Function

    ''' <summary>
    ''' The codigo is passed as a string parameter; any number of matching rows is returned.
    ''' </summary>
    Public Function ObtenerEmpresaPorCodigo(ByVal codigo As String) As DsEmpresa.TblEmpresaDataTable Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ObtenerEmpresaPorCodigo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM Empresa WHERE codigo = @codigo"
        Dim TblEmpresa As New DsEmpresa
        Dim Salida As New DataSet
        Dim parameters() As CmdParameter = {New CmdParameter("@codigo", codigo)}
        db.ExecuteQuery(Salida, sql, CommandType.Text, parameters)
        TblEmpresa.TblEmpresa.Merge(Salida.Tables(0))

        Return TblEmpresa.TblEmpresa
    End Function

    ''' <summary>
    ''' Chooses insert or update from row 0 only. A null idEmpresa, or 0, or a negative value
    ''' inserts; 5 updates row 5. An empty TblEmpresa throws on the row 0 access.
    ''' </summary>
    Public Function GuardarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.GuardarEmpresa
        If (Not (empresa.TblEmpresa(0).IsidEmpresaNull)) Then
            If (empresa.TblEmpresa(0).idEmpresa > 0) Then
                Return Me.ActualizarEmpresa(empresa, db)
            End If

            ' Reached when idEmpresa is set but not positive, for example 0 as a placeholder, so
            ' the row is treated as new.
            Return Me.InsertarEmpresa(empresa, db)
        End If

        Return Me.InsertarEmpresa(empresa, db)
    End Function

    Private Function InsertarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer
        Dim Salida As Integer
        ' The batch inserts, then SELECT @@Identity returns the last identity value made on this
        ' connection; ExecuteScalar hands that back as the new key. idEmpresa itself is not in the
        ' column list.
        Dim sql As String = "INSERT INTO Empresa (idSector, idTipoEmpresa, nombreEmpresa, descripcionEmpresa, fechaConstitucion, direccionPrincipal, telefono, idMetodo, codigo, logo, ciudad) VALUES (@idSector, @idTipoEmpresa, @nombreEmpresa, @descripcionEmpresa, @fechaConstitucion, @direccionPrincipal, @telefono, @idMetodo, @codigo, @logo, @ciudad); SELECT @@Identity; "
        ' logo is read through Item rather than the typed property. Item returns DBNull for an
        ' empty logo, while typed properties throw StrongTypingException on DBNull; the other
        ' fields therefore must be non-null.
        Dim parameters() As CmdParameter = {New CmdParameter("@idSector", empresa.TblEmpresa(0).idSector), New CmdParameter("@idTipoEmpresa", empresa.TblEmpresa(0).idTipoEmpresa), New CmdParameter("@nombreEmpresa", empresa.TblEmpresa(0).nombreEmpresa), New CmdParameter("@descripcionEmpresa", empresa.TblEmpresa(0).descripcionEmpresa), New CmdParameter("@fechaConstitucion", empresa.TblEmpresa(0).fechaConstitucion), New CmdParameter("@direccionPrincipal", empresa.TblEmpresa(0).direccionPrincipal), New CmdParameter("@telefono", empresa.TblEmpresa(0).telefono), New CmdParameter("@idMetodo", empresa.TblEmpresa(0).idMetodo), New CmdParameter("@codigo", empresa.TblEmpresa(0).codigo), New CmdParameter("@logo", empresa.TblEmpresa(0).Item("logo")), New CmdParameter("@ciudad", empresa.TblEmpresa(0).ciudad)}
        ' The scalar result is converted implicitly to Integer.
        Salida = db.ExecuteScalar(sql, CommandType.Text, parameters)
        ' Writing the new key back into row 0 means a second GuardarEmpresa call on the same
        ' DsEmpresa takes the update path instead of inserting again.
        empresa.TblEmpresa(0).idEmpresa = Salida

        Return Salida
    End Function

    Private Function ActualizarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer
        ' Rewrites every editable column from row 0, so any field left unchanged in the dataset is
        ' written back as it is.
        Dim sql As String = "UPDATE Empresa SET idSector = @idSector, idTipoEmpresa = @idTipoEmpresa, nombreEmpresa = @nombreEmpresa, descripcionEmpresa = @descripcionEmpresa, fechaConstitucion = @fechaConstitucion, direccionPrincipal = @direccionPrincipal, telefono = @telefono, idMetodo = @idMetodo, codigo = @codigo, logo = @logo, ciudad = @ciudad WHERE idEmpresa = @idEmpresa"
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", empresa.TblEmpresa(0).idEmpresa), New CmdParameter("@idSector", empresa.TblEmpresa(0).idSector), New CmdParameter("@idTipoEmpresa", empresa.TblEmpresa(0).idTipoEmpresa), New CmdParameter("@nombreEmpresa", empresa.TblEmpresa(0).nombreEmpresa), New CmdParameter("@descripcionEmpresa", empresa.TblEmpresa(0).descripcionEmpresa), New CmdParameter("@fechaConstitucion", empresa.TblEmpresa(0).fechaConstitucion), New CmdParameter("@direccionPrincipal", empresa.TblEmpresa(0).direccionPrincipal), New CmdParameter("@telefono", empresa.TblEmpresa(0).telefono), New CmdParameter("@idMetodo", empresa.TblEmpresa(0).idMetodo), New CmdParameter("@codigo", empresa.TblEmpresa(0).codigo), New CmdParameter("@logo", empresa.TblEmpresa(0).Item("logo")), New CmdParameter("@ciudad", empresa.TblEmpresa(0).ciudad)}
        db.ExecuteCommand(sql, CommandType.Text, parameters)

        ' Returns the key from the dataset, not a row count. An update that matches no row still
        ' returns the same id.
        Return empresa.TblEmpresa(0).idEmpresa
    End Function

    Public Function ObtenerNombreMetodoPorIdEmpresa(ByVal idEmpresa As Integer) As DsEmpresa Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ObtenerNombreMetodoPorIdEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The inner join yields no row when the company's idMetodo has no matching
        ' MetodoEvaluacion, so callers receive an empty TblEmpresa.
        Dim sql As String = "SELECT m.nombreMetodo,e.idMetodo from MetodoEvaluacion m, Empresa e where e.idEmpresa = @idEmpresa and e.idMetodo = m.idMetodo"
        Dim Salida As New DsEmpresa
        Dim Resultado As New DataSet

        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", idEmpresa)}
        db.ExecuteQuery(Resultado, sql, CommandType.Text, parameters)
        ' Columns such as nombreMetodo that the typed table does not define are added by Merge's
        ' default schema handling.
        Salida.TblEmpresa.Merge(Resultado.Tables(0))

        Return Salida
    End Function

    Public Function CargarEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.CargarEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' e.* supplies the company columns, and codigoMetodo carries the evaluation method's own
        ' codigo under a separate name. That way it does not collide with the company's codigo
        ' column.
        Dim sql As String = "SELECT e.*, me.codigo as codigoMetodo " & _
                            "FROM Empresa e, MetodoEvaluacion me " & _
                            "WHERE e.idEmpresa = @idEmpresa " & _
                            "AND e.idMetodo = me.idMetodo "
        Dim Salida As New DsEmpresa
        Dim Resultado As New DataSet

        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", IdEmpresa)}
        db.ExecuteQuery(Resultado, sql, CommandType.Text, parameters)
        Salida.TblEmpresa.Merge(Resultado.Tables(0))

        Return Salida
    End Function

    Public Function ContarEmpresaEnAreaOrganizacional(ByVal idEmpresa As Integer) As Integer Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ContarEmpresaEnAreaOrganizacional
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' COUNT(*) always yields one row; with no referencing AreaOrganizacional rows the result
        ' is 0.
        Dim sql As String = "SELECT COUNT(*) FROM AreaOrganizacional WHERE idEmpresa = @idEmpresa"
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", idEmpresa)}

        Return db.ExecuteScalar(sql, CommandType.Text, parameters)
    End Function

    Public Function ContarEmpresaEnEstudio(ByVal idEmpresa As Integer) As Integer Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ContarEmpresaEnEstudio
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Same pattern as the area count, but counting Estudio rows that point at the company.
        Dim sql As String = "SELECT COUNT(*) FROM Estudio WHERE idEmpresa = @idEmpresa"
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", idEmpresa)}

        Return db.ExecuteScalar(sql, CommandType.Text, parameters)
    End Function

    ''' <summary>
    ''' Uses the caller's IDataBase. Deleting an id that does not exist affects no rows and raises
    ''' nothing here.
    ''' </summary>
    Public Sub EliminarEmpresa(ByVal IdEmpresa As Integer, ByVal db As IDataBase) Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.EliminarEmpresa
        Dim sql As String = "DELETE FROM Empresa WHERE idEmpresa = @idEmpresa"
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", IdEmpresa)}
        db.ExecuteCommand(sql, CommandType.Text, parameters)

    End Sub

    ''' <summary>
    ''' Changes only idMetodo, on its own IDataBase, leaving every other column untouched.
    ''' </summary>
    Public Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer) Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ActualizarMetodo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "UPDATE Empresa SET idMetodo = @idMetodo WHERE idEmpresa = @idEmpresa"
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", IdEmpresa), New CmdParameter("@idMetodo", idMetodo)}
        db.ExecuteCommand(sql, CommandType.Text, parameters)
    End Sub

    Public Function ObtenerNombreMetodoPorIdEstudio(ByVal idEstudio As Integer) As DsEmpresa Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ObtenerNombreMetodoPorIdEstudio
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Walks Estudio to Empresa to MetodoEvaluacion. A study whose company or method is missing
        ' gives no row.
        Dim sql As String = "SELECT me.nombreMetodo, emp.idEmpresa " & _
                            "FROM Estudio e, Empresa emp, MetodoEvaluacion me " & _
                            "WHERE e.idEstudio = @idEstudio " & _
                            "AND e.idEmpresa = emp.idEmpresa " & _
                            "AND emp.idMetodo = me.idMetodo"
        Dim Salida As New DsEmpresa
        Dim Resultado As New DataSet

        Dim parameters() As CmdParameter = {New CmdParameter("@idEstudio", idEstudio)}
        db.ExecuteQuery(Resultado, sql, CommandType.Text, parameters)
        Salida.TblEmpresa.Merge(Resultado.Tables(0))

        Return Salida
    End Function

    'cargar tabla empresa y traer datos de tabla sector y tipo empresa
    Public Function ConsultarEmpresaE1() As DsEmpresa Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.ConsultarEmpresaE1
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Inner joins drop any company whose idSector or idTipoEmpresa has no match.
        Dim sql As String = "SELECT A.*, B.NOMBRESECTOR, C.NOMBRETIPOEMPRESA FROM EMPRESA A, SECTORECONOMICO B, TIPOEMPRESA C WHERE A.IDSECTOR=B.IDSECTOR AND A.IDTIPOEMPRESA=C.IDTIPOEMPRESA"
        Dim TblEmpresa As New DsEmpresa
        Dim Salida As New DataSet
        db.ExecuteQuery(Salida, sql, CommandType.Text)
        TblEmpresa.TblEmpresa.Merge(Salida.Tables(0))

        ' Returns the whole DsEmpresa, unlike ConsultarEmpresa, which returns only its table.
        Return TblEmpresa
    End Function

    'Función que verifica si se adquirio una licencia para alguna de las empresas.
    Public Function LicenciaAdquirida() As System.Data.DataSet Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.LicenciaAdquirida
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Lists every company with a non-null licencia; an empty result means none has one.
        Dim sql As String = "SELECT licencia, nombreEmpresa FROM Empresa WHERE licencia IS NOT NULL"
        Dim resultado As New DataSet
        db.ExecuteQuery(resultado, sql, CommandType.Text)
        ' Tables(0).DataSet is the owning DataSet, that is, resultado itself, so the caller gets
        ' the full untyped result.
        Return resultado.Tables(0).DataSet
    End Function

    Public Function EmpresaRelacionada(ByVal idUsuario As Object) As DataSet Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.EmpresaRelacionada
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' The CASE is checked in order. A company with a licencia is 'P' even when idRelacionada
        ' is set. Without a licencia, a null idRelacionada gives 'E'; any other value gives 'S'.
        ' Only companies linked to the user through UsuarioEstudio, and with pertenecePlan = 0,
        ' are listed.
        sql = "SELECT Empresa.IdEmpresa, Empresa.NombreEmpresa, Empresa.Licencia, " & _
              "CASE " & _
              "WHEN Empresa.Licencia IS NOT NULL THEN 'P' " & _
              "WHEN Empresa.idRelacionada IS NULL THEN 'E' " & _
              "ELSE 'S' " & _
              "END AS Relacion " & _
              "FROM Empresa " & _
              "LEFT JOIN Empresa AS Relacionada " & _
              "ON Relacionada.idEmpresa = empresa.idRelacionada " & _
              "WHERE Empresa.pertenecePlan = 0 " & _
              "AND Empresa.idEmpresa IN " & _
              "(SELECT idEmpresa FROM UsuarioEstudio WHERE idUsuario = @idUsuario )"
        ' idUsuario is an Object and goes to the parameter as is.
        Dim parameters() As CmdParameter = {New CmdParameter("@idUsuario", idUsuario)}
        Dim resultado As New DataSet
        db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)
        Return resultado.Tables(0).DataSet


    End Function

    Public Function EmpresaEjemplo(ByVal idEmpresa As Integer) As String Implements AccesoDatos.ConfiguracionEmpresa.IDaoEmpresa.EmpresaEjemplo

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The filter keeps the company only when it is not in a plan, not related to another
        ' company and has no licencia.
        Dim sql As String = "SELECT Empresa.NombreEmpresa, 'E' AS Relacion " & _
                          "FROM Empresa " & _
                          "WHERE perteneceplan = 0 AND idRelacionada IS NULL AND licencia IS NULL AND idEmpresa = @idEmpresa "
        Dim parameters() As CmdParameter = {New CmdParameter("@idEmpresa", idEmpresa)}
        Dim registrosAfectados As Integer

        ' The statement goes through ExecuteNonQuery, and the count that call reports is what gets
        ' returned.
        registrosAfectados = db.ExecuteNonQuery(sql, CommandType.Text, parameters)
        ' The Integer count becomes the String result by implicit conversion, for example 3
        ' becomes "3".
        Return registrosAfectados


    End Function


End Class
End Namespace
