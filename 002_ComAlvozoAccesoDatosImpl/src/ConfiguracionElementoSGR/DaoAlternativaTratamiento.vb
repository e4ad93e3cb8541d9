Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Treatment alternatives of the risk (AlternativaTratamiento) with their texts.
    ''' </summary>
    Public Class DaoAlternativaTratamiento
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAlternativaTratamiento

        ''' <summary>
        ''' The alternatives whose text is the common one or one the company gave.
        ''' </summary>
        Public Function ConsultarAlternativaTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsAlternativaTratamiento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAlternativaTratamiento.ConsultarAlternativaTratamientoPoridEmpresa
            ' Obtains its own IDataBase from LocalizadorAccesoDatos, and Close runs in Finally
            ' before the rows are merged into the typed table.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The INNER JOIN leaves out alternatives with no DescripcionModificada row. An
            ' alternative whose description has both a common row (idEmpresa NULL) and this
            ' company's row comes back twice.
            Dim sql As String = "SELECT a.idAlternativa, dm.texto AS Alternativa FROM AlternativaTratamiento a " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = a.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY a.idAlternativa"
            Dim alternativa As New DsAlternativaTratamiento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            alternativa.TblAlternativaTratamiento.Merge(ds.Tables(0))
            Return alternativa
        End Function

        ''' <summary>
        ''' Each row keeps its alternative; the text of the alternative's description is replaced.
        ''' </summary>
        Public Sub GuardarAlternativaTratamiento(ByVal alternativa As DsAlternativaTratamiento, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAlternativaTratamiento.GuardarAlternativaTratamiento
            ' Each row runs its own UPDATE on the caller's db, and an empty table runs none.
            For Each fila As DsAlternativaTratamiento.TblAlternativaTratamientoRow In alternativa.TblAlternativaTratamiento
                Dim params() As CmdParameter = New CmdParameter(1) {}
                ' Alternativa is the alias the read gives dm.texto, so rows loaded by the read
                ' above can be passed straight back here.
                params(0) = New CmdParameter("@Alternativa", fila("Alternativa"))
                params(1) = New CmdParameter("@idAlternativa", fila.idAlternativa)
                ' The subquery finds the alternative's idDescripcion, and every
                ' DescripcionModificada row with that id is updated, whatever its idEmpresa. An
                ' idAlternativa that does not exist makes the subquery NULL, which matches no row.
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @Alternativa WHERE idDescripcion = " & _
                                  " (SELECT idDescripcion FROM AlternativaTratamiento WHERE idAlternativa = @idAlternativa)", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
