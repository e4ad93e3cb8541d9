Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Inherent risk levels (RiesgoInherente), reached from a probability and an impact through
    ''' the criticality matrix (Criticidad).
    ''' </summary>
    Public Class DaoRiesgoInherente
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente

        ''' <summary>
        ''' Looks up the risk level of one matrix cell by its probability and impact ids, with no
        ''' company filter. It returns one row per Criticidad row for that cell, or an empty table
        ''' when there is none, and the result carries no idEmpresa column.
        ''' </summary>
        Public Function ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(ByVal idProbabilidad As Integer, ByVal idImpacto As Integer) As DsRiesgoInherente Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente.ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' CAST turns valorRiesgoInherente into an integer in SQL, so the merged column arrives
            ' as a whole number whatever type the table stores.
            Dim sql As String = "SELECT ri.idRiesgo, ri.idMetodo, ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, c.idProbabilidad, c.idImpacto " & _
                                " FROM Criticidad c INNER JOIN RiesgoInherente ri ON ri.idRiesgo = c.idRiesgo " & _
                                " WHERE c.idProbabilidad = @idProbabilidad AND c.idImpacto = @idImpacto"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idProbabilidad", idProbabilidad)
            params(1) = New CmdParameter("@idImpacto", idImpacto)
            Dim riesgo As New DsRiesgoInherente
            Dim ds As New DataSet
            Try
                ' The connection comes from the locator and belongs to this method, so Finally
                ' closes it even when the query throws. The DataSet stays usable after Close
                ' because it holds its rows in memory.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Merge copies the result table's rows into the typed table, matching columns by name.
            ' A SELECT always yields a table, so when nothing matches the typed table is simply
            ' empty rather than an error.
            riesgo.TblRiesgoInherente.Merge(ds.Tables(0))
            Return riesgo
        End Function

        ''' <summary>
        ''' Shared by the company queries: it runs the SQL on its own connection, closes that
        ''' connection in Finally, and copies the first result table into a new typed dataset.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsRiesgoInherente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim riesgo As New DsRiesgoInherente
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            riesgo.TblRiesgoInherente.Merge(ds.Tables(0))
            Return riesgo
        End Function

        ''' <summary>
        ''' The company's inherent risk level in the cell of the probability and impact values.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePoridEmpresaAndValorProbabilidadAndValorImpacto(ByVal idEmpresa As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsRiesgoInherente Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente.ConsultarRiesgoInherentePoridEmpresaAndValorProbabilidadAndValorImpacto
            ' Takes the probability and impact values, not ids, and reaches the cell through the
            ' Probabilidad and Impacto joins. For example, valorProbabilidad 3 and valorImpacto 4
            ' pick the Criticidad row whose Probabilidad has value 3 and whose Impacto has value
            ' 4. That row is kept only if its risk level is linked to the company in
            ' RiesgoInherenteEmpresa.
            Dim sql As String = "SELECT ri.idRiesgo, ri.idMetodo, ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, rie.idEmpresa, c.idProbabilidad, c.idImpacto " & _
                                " FROM Criticidad c INNER JOIN Probabilidad p ON p.idProbabilidad = c.idProbabilidad " & _
                                " INNER JOIN Impacto i ON i.idImpacto = c.idImpacto " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = c.idRiesgo " & _
                                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo " & _
                                " WHERE rie.idEmpresa = @idEmpresa AND p.valorProbabilidad = @valorProbabilidad AND i.valorImpacto = @valorImpacto"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            params(2) = New CmdParameter("@valorImpacto", valorImpacto)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The company's criticality matrix: one row per probability and impact cell with its
        ''' inherent risk level.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePoridEmpresa(ByVal idEmpresa As Integer) As DsRiesgoInherente Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente.ConsultarRiesgoInherentePoridEmpresa
            ' Sorting by probability and then by impact returns the matrix cell by cell in a fixed
            ' order, so a caller can lay the cells out row by row.
            Dim sql As String = "SELECT ri.idRiesgo, ri.idMetodo, ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, rie.idEmpresa, c.idProbabilidad, c.idImpacto " & _
                                " FROM Criticidad c INNER JOIN RiesgoInherente ri ON ri.idRiesgo = c.idRiesgo " & _
                                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo " & _
                                " WHERE rie.idEmpresa = @idEmpresa ORDER BY c.idProbabilidad, c.idImpacto"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Each row sets the inherent risk level (idRiesgo) of its probability and impact cell.
        ''' </summary>
        Public Sub GuardarRiesgoInherente(ByVal riesgo As DsRiesgoInherente, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente.GuardarRiesgoInherente
            ' The connection passed in belongs to the caller and is not closed here, so every
            ' UPDATE in the loop runs on that one connection.
            For Each fila As DsRiesgoInherente.TblRiesgoInherenteRow In riesgo.TblRiesgoInherente
                Dim params() As CmdParameter = New CmdParameter(2) {}
                params(0) = New CmdParameter("@idRiesgo", fila.idRiesgo)
                params(1) = New CmdParameter("@idProbabilidad", fila.idProbabilidad)
                params(2) = New CmdParameter("@idImpacto", fila.idImpacto)
                ' Only the risk level of existing cells changes. A row whose probability and
                ' impact name no Criticidad row updates nothing and raises no error.
                db.ExecuteCommand("UPDATE Criticidad SET idRiesgo = @idRiesgo WHERE idProbabilidad = @idProbabilidad AND idImpacto = @idImpacto", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
