Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Officials of the company (Funcionario), each holding a position (Cargo).
    ''' </summary>
    Public Class DaoFuncionario
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario

        ''' <summary>
        ''' descripcionLista joins the id and the name for display in lists: id 12 with name N gives
        ''' "12 - N". CONVERT is needed because + between an int and text would make SQL Server try
        ''' to turn the text into a number. Under SQL Server's default settings, a NULL name makes
        ''' the whole value NULL.
        ''' </summary>
        Private Const SelectFuncionario As String = "SELECT f.idFuncionario, f.idCargo, f.idEmpresa, f.codigo, f.nombreFuncionario, " & _
            " (CONVERT(VARCHAR, f.idFuncionario) + ' - ' + f.nombreFuncionario) AS descripcionLista FROM Funcionario f "

        ''' <summary>
        ''' Runs the query on a connection from the locator and closes it in Finally, even on error.
        ''' It then merges the first result table into a new typed DsFuncionario, and no match gives
        ''' an empty table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsFuncionario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim funcionario As New DsFuncionario
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            funcionario.TblFuncionario.Merge(ds.Tables(0))
            Return funcionario
        End Function

        ''' <summary>
        ''' Shortcut for the many queries that take a single integer parameter. The parameter name
        ''' passed in must match the one used in the SQL.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal parametro As String, ByVal valor As Integer) As DsFuncionario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter(parametro, valor)
            Return Consultar(sql, params)
        End Function

        Private Function Contar(ByVal sql As String, ByVal idFuncionario As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, New CmdParameter("@idFuncionario", idFuncionario)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idFuncionario of 0 (or null) inserts, any other updates.
        ''' Returns the official's id, also written back into the row.
        ''' </summary>
        Public Function GuardarFuncionario(ByVal funcionario As DsFuncionario, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.GuardarFuncionario
            ' An empty table fails here with an index error before any SQL runs.
            Dim fila As DsFuncionario.TblFuncionarioRow = funcionario.TblFuncionario(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped indexer returns DBNull for a null column instead of throwing as the
            ' typed properties do, so null values reach the database as NULL.
            params.Add(New CmdParameter("@idCargo", fila("idCargo")))
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@nombreFuncionario", fila("nombreFuncionario")))
            ' AndAlso skips the typed read when the id is null, which the typed property would
            ' reject. A null, zero or negative id leads to an insert.
            If Not fila.IsidFuncionarioNull AndAlso fila.idFuncionario > 0 Then
                ' The id is added only for the update, so the INSERT sends just the four column
                ' parameters.
                params.Add(New CmdParameter("@idFuncionario", fila.idFuncionario))
                ' Runs on the caller's connection, which stays open for the caller to close.
                db.ExecuteCommand("UPDATE Funcionario SET idCargo = @idCargo, idEmpresa = @idEmpresa, codigo = @codigo, nombreFuncionario = @nombreFuncionario " & _
                                  " WHERE idFuncionario = @idFuncionario", CommandType.Text, params.ToArray())
                Return fila.idFuncionario
            Else
                ' SCOPE_IDENTITY returns this INSERT's identity as a decimal within the same
                ' batch, and CInt turns it into the new id.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Funcionario (idCargo, idEmpresa, codigo, nombreFuncionario) " & _
                                  " VALUES (@idCargo, @idEmpresa, @codigo, @nombreFuncionario); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' Writing the id back makes a later save of the same dataset update the row rather
                ' than insert it again.
                fila.idFuncionario = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The officials holding the position, by name, with descripcionLista ("id - name").
        ''' </summary>
        Public Function ConsultarFuncionarioPoridCargo(ByVal idCargo As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPoridCargo
            ' Uses the same filter as ConsultarFuncionariosPorIdCargo and differs only in order:
            ' by name here, by id there.
            Return Consultar(SelectFuncionario & " WHERE f.idCargo = @idCargo ORDER BY f.nombreFuncionario", "@idCargo", idCargo)
        End Function

        Public Function ConsultarFuncionarioPoridFuncionario(ByVal idFuncionario As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPoridFuncionario
            Return Consultar(SelectFuncionario & " WHERE f.idFuncionario = @idFuncionario", "@idFuncionario", idFuncionario)
        End Function

        ''' <summary>
        ''' The officials holding the position, in the order they were registered.
        ''' </summary>
        Public Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionariosPorIdCargo
            Return Consultar(SelectFuncionario & " WHERE f.idCargo = @idCargo ORDER BY f.idFuncionario", "@idCargo", idCargo)
        End Function

        Public Function ConsultarFuncionarioPoridEmpresa(ByVal idEmpresa As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPoridEmpresa
            ' Covers all of the company's officials, whatever their position.
            Return Consultar(SelectFuncionario & " WHERE f.idEmpresa = @idEmpresa ORDER BY f.nombreFuncionario", "@idEmpresa", idEmpresa)
        End Function

        ''' <summary>
        ''' The company's officials that have at least one e-mail address.
        ''' </summary>
        Public Function ConsultarFuncionarioPoridEmpresaConCorreos(ByVal idEmpresa As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPoridEmpresaConCorreos
            ' EXISTS, unlike a join to Correo, returns each official once, however many addresses
            ' they have.
            Return Consultar(SelectFuncionario & " WHERE f.idEmpresa = @idEmpresa AND EXISTS (SELECT 1 FROM Correo c WHERE c.idFuncionario = f.idFuncionario) " & _
                             " ORDER BY f.nombreFuncionario", "@idEmpresa", idEmpresa)
        End Function

        ''' <summary>
        ''' The company's officials whose name contains the text.
        ''' </summary>
        Public Function ConsultarFuncionarioPornombreFuncionarioAndidEmpresa(ByVal nombreFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPornombreFuncionarioAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@nombreFuncionario", nombreFuncionario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' The text is placed between % signs inside SQL, so it stays a parameter; for example,
            ' "ana" matches any name that contains "ana". Any % or _ the user types also acts as a
            ' wildcard.
            Return Consultar(SelectFuncionario & " WHERE f.nombreFuncionario LIKE '%' + @nombreFuncionario + '%' AND f.idEmpresa = @idEmpresa ORDER BY f.nombreFuncionario", params)
        End Function

        ''' <summary>
        ''' The company's official with exactly that name, to keep names from repeating.
        ''' </summary>
        Public Function ConsultarFuncionarioPornombreFuncionarioAndidEmpresaParaGuardar(ByVal nombreFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPornombreFuncionarioAndidEmpresaParaGuardar
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@nombreFuncionario", nombreFuncionario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Uses equality, not LIKE, so the caller sees a repeated name whenever the table is
            ' not empty. When an edit is being checked, the row found may be the one being saved.
            Return Consultar(SelectFuncionario & " WHERE f.nombreFuncionario = @nombreFuncionario AND f.idEmpresa = @idEmpresa", params)
        End Function

        Public Function ConsultarFuncionarioPorCodigoFuncionarioAndidEmpresa(ByVal codigoFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionarioPorCodigoFuncionarioAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@codigo", codigoFuncionario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Uses equality on the code within the company, so a NULL code never matches.
            Return Consultar(SelectFuncionario & " WHERE f.codigo = @codigo AND f.idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' The official the e-mail address belongs to.
        ''' </summary>
        Public Function ObtenerNombreFuncionarioPoridCorreo(ByVal idCorreo As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ObtenerNombreFuncionarioPoridCorreo
            ' The join to Correo keeps only the owner of that address, and an unknown idCorreo
            ' gives an empty table.
            Return Consultar(SelectFuncionario & " INNER JOIN Correo c ON c.idFuncionario = f.idFuncionario WHERE c.idCorreo = @idCorreo", "@idCorreo", idCorreo)
        End Function

        ''' <summary>
        ''' The officials whose position belongs to the area.
        ''' </summary>
        Public Function ConsultarFuncionariosPorArea(ByVal idArea As Integer) As DsFuncionario Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarFuncionariosPorArea
            ' Cargo links the official to the area. Here c stands for Cargo, not Correo as in the
            ' other queries.
            Return Consultar(SelectFuncionario & " INNER JOIN Cargo c ON c.idCargo = f.idCargo WHERE c.idArea = @idArea ORDER BY f.nombreFuncionario", "@idArea", idArea)
        End Function

        Public Function ContarFuncionarioEnCorreo(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ContarFuncionarioEnCorreo
            ' A non-zero count shows the official still owns e-mail addresses.
            Return Contar("SELECT COUNT(*) FROM Correo WHERE idFuncionario = @idFuncionario", id)
        End Function

        ''' <summary>
        ''' The treatment actions supervised by the official's position.
        ''' </summary>
        Public Function ContarFuncionarioSupervisorEnAccionTratamiento(ByVal idFuncionario As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ContarFuncionarioSupervisorEnAccionTratamiento
            ' Actions point at a position, not a person, so the count includes every action
            ' supervised by the official's position. For example, if two officials share position
            ' 5 and one action has idCargoSupervisor 5, each of them gets a count of 1.
            Return Contar("SELECT COUNT(*) FROM AccionTratamiento a INNER JOIN Funcionario f ON f.idCargo = a.idCargoSupervisor WHERE f.idFuncionario = @idFuncionario", idFuncionario)
        End Function

        ''' <summary>
        ''' The treatment actions carried out by the official's position.
        ''' </summary>
        Public Function ContarFuncionarioEjecutorEnAccionTratamiento(ByVal idFuncionario As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ContarFuncionarioEjecutorEnAccionTratamiento
            ' The same position-based count, this time for the executing position.
            Return Contar("SELECT COUNT(*) FROM AccionTratamiento a INNER JOIN Funcionario f ON f.idCargo = a.idCargoEjecutor WHERE f.idFuncionario = @idFuncionario", idFuncionario)
        End Function

        Public Sub EliminarFuncionario(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.EliminarFuncionario
            ' Runs on the caller's connection and leaves it open. Correo and AccionTratamiento are
            ' not checked here, and an id with no row deletes nothing.
            db.ExecuteCommand("DELETE FROM Funcionario WHERE idFuncionario = @idFuncionario", CommandType.Text, New CmdParameter("@idFuncionario", id))
        End Sub

        ''' <summary>
        ''' The reminders that alert the official (RecordatorioAuditoriaFuncionario), one row per
        ''' reminder, keyed by idAlertaFuncionario.
        ''' </summary>
        Public Function ConsultarAlertasPorIdFuncionario(ByVal id As Integer, ByVal db As IDataBase) As DsAlerta Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.ConsultarAlertasPorIdFuncionario
            ' The aliases rename the reminder link columns to the names TblAlerta uses, so Merge
            ' fills idAlertaFuncionario, idAlerta and idFuncionario by name.
            Dim sql As String = "SELECT rf.idRecordatorioAuditoriaFuncionario AS idAlertaFuncionario, rf.idRecordatorioAuditoria AS idAlerta, rf.idFuncionario " & _
                                " FROM RecordatorioAuditoriaFuncionario rf WHERE rf.idFuncionario = @idFuncionario ORDER BY rf.idRecordatorioAuditoriaFuncionario"
            Dim alerta As New DsAlerta
            Dim ds As New DataSet
            ' Unlike the Consultar queries, this one uses the caller's connection and does not
            ' close it.
            db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idFuncionario", id))
            alerta.TblAlerta.Merge(ds.Tables(0))
            Return alerta
        End Function

        Public Sub EliminarAlerta(ByVal idAlertaFuncionario As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoFuncionario.EliminarAlerta
            ' Deletes one link between a reminder and the official by the link's key; the reminder
            ' itself is not touched.
            db.ExecuteCommand("DELETE FROM RecordatorioAuditoriaFuncionario WHERE idRecordatorioAuditoriaFuncionario = @idAlertaFuncionario", CommandType.Text, New CmdParameter("@idAlertaFuncionario", idAlertaFuncionario))
        End Sub

    End Class
End Namespace
