Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Inherent risk of the study seen by generating agent: the threats of the study linked to
    ''' each agent (EstudioAmenazaAgente).
    ''' </summary>
    Public Class DaoEstudioAgente
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgente

        ' Probability and impact of each threat of the study, with the texts of its company.
        Friend Const FromAmenazaProbabilidadImpacto As String = " FROM EstudioAmenaza ea " & _
            " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
            " INNER JOIN FrecuenciaOcurrenciaEmpresa foe ON foe.idFrecuencia = ea.idFrecuencia " & _
            " INNER JOIN Probabilidad p ON p.idProbabilidad = foe.idProbabilidad " & _
            " INNER JOIN ProbabilidadEmpresa pe ON pe.idProbabilidad = p.idProbabilidad AND pe.idEmpresa = foe.idEmpresa " & _
            " INNER JOIN DescripcionModificada d ON d.idDescripcion = pe.idDescripcion " & _
            " INNER JOIN RangoPerdidaEmpresa rpe ON rpe.idRango = ea.idRango " & _
            " INNER JOIN Impacto i ON i.idImpacto = rpe.idImpacto " & _
            " INNER JOIN ImpactoEmpresa ie ON ie.idImpacto = i.idImpacto AND ie.idEmpresa = rpe.idEmpresa " & _
            " INNER JOIN DescripcionModificada di ON di.idDescripcion = ie.idDescripcion "

        ''' <summary>
        ''' The select list only works together with FromAmenazaProbabilidadImpacto, and callers
        ''' append their own joins and WHERE clauses that use the aliases ea, p and i, so those
        ''' aliases must stay as they are. DISTINCT merges identical rows that appear when a threat
        ''' matches more than one link row. The inner joins drop any threat that has no probability
        ''' or impact row for its company. The scalar subquery gives NULL when no RiesgoInherente
        ''' row matches. The CASTs to INT drop any fraction, so a stored 3.7 comes back as 3.
        ''' </summary>
        Friend Const SelectAmenazaProbabilidadImpacto As String = "SELECT DISTINCT ea.idEstudioAmenaza, ea.idEstudio, ea.idEmpresa, a.idAmenaza, a.descripcionAmenaza, " & _
            " d.texto AS descripcionProbabilidad, CAST(p.valorProbabilidad AS INT) AS valorProbabilidad, di.texto AS descripcionImpacto, CAST(i.valorImpacto AS INT) AS valorImpacto, " & _
            " (SELECT CAST(ri.valorRiesgoInherente AS INT) FROM RiesgoInherente ri WHERE ri.idRiesgo = ea.idRiesgoInherente) AS riesgoInherente "

        ''' <summary>
        ''' Shared by both threat queries. It takes a connection from the locator and runs the text
        ''' query. The Finally closes the connection even when the query throws. The merge comes
        ''' after the close because the rows already sit in the plain DataSet. Merge copies the
        ''' first result table into the typed table, matching columns by name.
        ''' </summary>
        Private Function ConsultarAmenazas(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim amenazas As New DsEstudioAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            amenazas.TblEstudioAmenaza.Merge(ds.Tables(0))
            Return amenazas
        End Function

        ''' <summary>
        ''' One row per agent of the study, with the highest inherent risk value among its threats.
        ''' The level counts and the meaning are filled in by the caller.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePorAgenteGenerador(ByVal idEstudio As Integer) As DsEstudioAmenazaAgente Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgente.ConsultarRiesgoInherentePorAgenteGenerador
            ' Inner joins leave out agents that have no threat in the study. MAX keeps the worst
            ' value per agent: threats scored 4, 9 and 6 give 9. Rows come back sorted by
            ' idAgente.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT eag.idAgente, ag.nombreAgente, CAST(MAX(ri.valorRiesgoInherente) AS INT) AS RiesgoInherente " & _
                                " FROM EstudioAmenazaAgente eag " & _
                                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eag.idEstudioAmenaza " & _
                                " INNER JOIN AgenteGenerador ag ON ag.idAgente = eag.idAgente " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                                " WHERE ea.idEstudio = @idEstudio " & _
                                " GROUP BY eag.idAgente, ag.nombreAgente ORDER BY eag.idAgente"
            ' In VB the bound in New CmdParameter(0) is the upper index, so this array has exactly
            ' one slot.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim agentes As New DsEstudioAmenazaAgente
            Dim ds As New DataSet
            Try
                ' The connection is closed in Finally before the merge, so a failed query never
                ' leaves it open.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            agentes.TblEstudioAmenazaAgente.Merge(ds.Tables(0))
            Return agentes
        End Function

        ''' <summary>
        ''' How many threats of the agent fall in each inherent risk level (with its colour).
        ''' </summary>
        Public Function ObtenerTotalAmenazasPorNivel(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsAmenazasPorNivelRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgente.ObtenerTotalAmenazasPorNivel
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' COUNT(DISTINCT) counts a threat once even if it is linked to the agent twice. Levels
            ' with no threats produce no row, so the caller must treat a missing level as zero.
            ' Threats in levels 1, 1 and 3 give the rows (1, 2) and (3, 1).
            Dim sql As String = "SELECT eag.idAgente, nr.idNivel, nr.colorNivel, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS TotalAmenazas " & _
                                " FROM EstudioAmenazaAgente eag " & _
                                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eag.idEstudioAmenaza " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                                " INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
                                " WHERE ea.idEstudio = @idEstudio AND eag.idAgente = @idAgente " & _
                                " GROUP BY eag.idAgente, nr.idNivel, nr.colorNivel ORDER BY nr.idNivel"
            ' Upper bound 1 means two slots, one for each @ name used in the SQL.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            Dim niveles As New DsAmenazasPorNivelRiesgo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            niveles.TblAmenazasPorNivelRiesgo.Merge(ds.Tables(0))
            Return niveles
        End Function

        ''' <summary>
        ''' The agent's threats in one cell of the probability and impact matrix.
        ''' </summary>
        Public Function ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgente.ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto
            ' The agent link is joined after the shared FROM block, and the matrix cell is picked
            ' by probability and impact value. A cell with no threats returns an empty typed
            ' table, not Nothing.
            Dim sql As String = SelectAmenazaProbabilidadImpacto & FromAmenazaProbabilidadImpacto & _
                                " INNER JOIN EstudioAmenazaAgente eag ON eag.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                " WHERE ea.idEstudio = @idEstudio AND eag.idAgente = @idAgente " & _
                                " AND p.valorProbabilidad = @valorProbabilidad AND i.valorImpacto = @valorImpacto"
            ' Upper bound 3 gives four parameters, matching the four placeholders in the WHERE
            ' clause.
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            params(2) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            params(3) = New CmdParameter("@valorImpacto", valorImpacto)
            Return ConsultarAmenazas(sql, params)
        End Function

        ''' <summary>
        ''' Same columns as the cell query but with no matrix filter, so it lists every threat
        ''' linked to the agent in the study and the same typed table serves both queries.
        ''' </summary>
        Public Function ConsultarAmenazasPoridAgenteGeneradorAndidEstudio(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgente.ConsultarAmenazasPoridAgenteGeneradorAndidEstudio
            Dim sql As String = SelectAmenazaProbabilidadImpacto & FromAmenazaProbabilidadImpacto & _
                                " INNER JOIN EstudioAmenazaAgente eag ON eag.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                " WHERE ea.idEstudio = @idEstudio AND eag.idAgente = @idAgente"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            Return ConsultarAmenazas(sql, params)
        End Function

    End Class
End Namespace
