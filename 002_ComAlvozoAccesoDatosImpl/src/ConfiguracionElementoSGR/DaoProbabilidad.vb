Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Probability levels (Probabilidad) with the texts the company gives them
    ''' (ProbabilidadEmpresa).
    ''' </summary>
    Public Class DaoProbabilidad
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoProbabilidad

        ''' <summary>
        ''' Levels come back in ascending valorProbabilidad. Only levels with a ProbabilidadEmpresa
        ''' row for the company and a matching DescripcionModificada row are listed, because both
        ''' joins are inner. The cast returns valorProbabilidad as a whole number.
        ''' </summary>
        Public Function ConsultarProbabilidadPoridEmpresa(ByVal idEmpresa As Integer) As DsProbabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoProbabilidad.ConsultarProbabilidadPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT p.idProbabilidad, CAST(p.valorProbabilidad AS INT) AS valorProbabilidad, dm.texto, pe.idProbabilidadEmpresa, pe.idDescripcion, pe.idEmpresa " & _
                                " FROM Probabilidad p INNER JOIN ProbabilidadEmpresa pe ON pe.idProbabilidad = p.idProbabilidad " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = pe.idDescripcion " & _
                                " WHERE pe.idEmpresa = @idEmpresa ORDER BY p.valorProbabilidad"
            Dim probabilidad As New DsProbabilidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                ' The connection from the locator is closed in Finally, so it is released even
                ' when the query throws. The merge below then works on the detached DataSet.
                db.Close()
            End Try
            ' DataTable.Merge matches columns by name, so the SQL column names and aliases must
            ' match those of the typed tblProbabilidad.
            probabilidad.tblProbabilidad.Merge(ds.Tables(0))
            Return probabilidad
        End Function

        ''' <summary>
        ''' Each row keeps its level; the text of the company's description is replaced.
        ''' </summary>
        Public Sub GuardarProbabilidad(ByVal probabilidad As DsProbabilidad, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoProbabilidad.GuardarProbabilidad
            ' Uses the caller's IDataBase and never closes it, so the caller controls the
            ' connection and any transaction spanning all rows.
            For Each fila As DsProbabilidad.tblProbabilidadRow In probabilidad.tblProbabilidad
                ' CmdParameter(1) {} declares an upper bound, so the array holds two parameters.
                Dim params() As CmdParameter = New CmdParameter(1) {}
                ' Read through the indexer rather than the typed property, so a null texto is sent
                ' as DBNull instead of raising the typed-row exception.
                params(0) = New CmdParameter("@texto", fila("texto"))
                params(1) = New CmdParameter("@idDescripcion", fila.idDescripcion)
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
