Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Impacted factors of the company (FactorImpactado), which the study threats name
    ''' (FactorImpactadoEstudioAmenaza).
    ''' </summary>
    Public Class DaoFactorI
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI

        ''' <summary>
        ''' Opens its own connection per call and closes it in Finally, so a failing query still
        ''' releases it. The first result table is merged into a new DsFactorImpactado.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsFactorImpactado
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim factor As New DsFactorImpactado
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            factor.TblFactorImpactado.Merge(ds.Tables(0))
            Return factor
        End Function

        Public Function ConsultarFactorImpactadoPoridFactorImpactado(ByVal idFactorImpactado As Integer) As DsFactorImpactado Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.ConsultarFactorImpactadoPoridFactorImpactado
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFactorImpactado", idFactorImpactado)
            ' Key lookup with no company check. The result is empty when the id does not exist.
            Return Consultar("SELECT idFactorImpactado, idEmpresa, descripcionFactor FROM FactorImpactado WHERE idFactorImpactado = @idFactorImpactado", params)
        End Function

        Public Function ConsultarFactorImpactadoPoridEmpresa(ByVal idEmpresa As Integer) As DsFactorImpactado Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.ConsultarFactorImpactadoPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Returns all of the company's factors, ordered by id.
            Return Consultar("SELECT idFactorImpactado, idEmpresa, descripcionFactor FROM FactorImpactado WHERE idEmpresa = @idEmpresa ORDER BY idFactorImpactado", params)
        End Function

        Public Function ConsultarFactorImpactadoPoridEmpresaAnddescripcionFactor(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As DsFactorImpactado Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.ConsultarFactorImpactadoPoridEmpresaAnddescripcionFactor
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionFactor", descripcionFactor)
            ' Exact equality on the description, unlike the LIKE search used for scenarios. Any
            ' returned row means the company already has a factor with that description.
            Return Consultar("SELECT idFactorImpactado, idEmpresa, descripcionFactor FROM FactorImpactado WHERE idEmpresa = @idEmpresa AND descripcionFactor = @descripcionFactor", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idFactorImpactado of 0 (or null) inserts, any other updates.
        ''' Returns the factor's id, also written back into the row.
        ''' </summary>
        Public Function GuardarFactorImpactado(ByVal factorImpactado As DsFactorImpactado, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.GuardarFactorImpactado
            ' Reads row 0 only, and any other rows are ignored. An empty table throws here before
            ' any SQL runs.
            Dim fila As DsFactorImpactado.TblFactorImpactadoRow = factorImpactado.TblFactorImpactado(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped indexer sends a null idEmpresa or description as DBNull.Value instead of
            ' throwing.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@descripcionFactor", fila("descripcionFactor")))
            ' A null, 0 or negative id inserts a new factor. A positive id such as 5 updates
            ' factor 5, and the method returns 5 even if no row matched.
            If Not fila.IsidFactorImpactadoNull AndAlso fila.idFactorImpactado > 0 Then
                params.Add(New CmdParameter("@idFactorImpactado", fila.idFactorImpactado))
                db.ExecuteCommand("UPDATE FactorImpactado SET idEmpresa = @idEmpresa, descripcionFactor = @descripcionFactor WHERE idFactorImpactado = @idFactorImpactado", CommandType.Text, params.ToArray())
                Return fila.idFactorImpactado
            Else
                ' SCOPE_IDENTITY returns the identity of this INSERT in the current scope, as a
                ' decimal that CInt converts.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO FactorImpactado (idEmpresa, descripcionFactor) VALUES (@idEmpresa, @descripcionFactor); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' Writing the id back lets the same DataSet be saved again as an update.
                fila.idFactorImpactado = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Counts references in FactorImpactadoEstudioAmenaza on a separate connection, closed in
        ''' Finally. COUNT(*) always returns one row.
        ''' </summary>
        Public Function ContarFactorImpactadoEnEstudioAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.ContarFactorImpactadoEnEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM FactorImpactadoEstudioAmenaza WHERE idFactorImpactado = @idFactorImpactado", CommandType.Text, New CmdParameter("@idFactorImpactado", id)))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarFactorImpactado(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFactorI.EliminarFactorImpactado
            ' Deletes by key on the caller's connection without checking the reference count. An
            ' id that does not exist deletes nothing.
            db.ExecuteCommand("DELETE FROM FactorImpactado WHERE idFactorImpactado = @idFactorImpactado", CommandType.Text, New CmdParameter("@idFactorImpactado", id))
        End Sub

    End Class
End Namespace
