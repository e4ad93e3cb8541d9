Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Inherent risk of the study seen by segment of a generating agent: the threats of the study
    ''' linked to each segment (EstudioAmenazaSegmento).
    ''' </summary>
    Public Class DaoEstudioAgenteSegmento
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento

        ''' <summary>
        ''' Same steps as the helper in DaoEstudioAgente: take a connection, run the query, close it
        ''' in Finally, then merge the first table into the typed threat table. It is private, so
        ''' each class keeps its own copy.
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
        ''' One row per segment of the agent in the study, with the highest inherent risk value
        ''' among its threats. The level counts and the meaning are filled in by the caller.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePorSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento.ConsultarRiesgoInherentePorSegmento
            ' Segments are tied to the agent through eas.idAgente in EstudioAmenazaSegmento, not
            ' through EstudioAmenazaAgente. Segments with no threat in the study are left out.
            ' Here MAX is not cast, so the column keeps the stored type of valorRiesgoInherente.
            ' Threats scored 2 and 8 in one segment give 8.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT eas.idAgente, eas.idSegmento, s.nombreSegmento, MAX(ri.valorRiesgoInherente) AS RiesgoInherente " & _
                                " FROM EstudioAmenazaSegmento eas " & _
                                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eas.idEstudioAmenaza " & _
                                " INNER JOIN Segmento s ON s.idSegmento = eas.idSegmento " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                                " WHERE ea.idEstudio = @idEstudio AND eas.idAgente = @idAgente " & _
                                " GROUP BY eas.idAgente, eas.idSegmento, s.nombreSegmento ORDER BY eas.idSegmento"
            ' Two slots, for @idEstudio and @idAgente.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            Dim segmentos As New DsEstudioAmenazaSegmento
            Dim ds As New DataSet
            Try
                ' The close in Finally runs before the merge whether or not the query succeeds.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            segmentos.TblEstudioAmenazaSegmento.Merge(ds.Tables(0))
            Return segmentos
        End Function

        ''' <summary>
        ''' How many threats of the segment fall in each inherent risk level (with its colour).
        ''' </summary>
        Public Function ObtenerTotalAmenazasPorNivelAndSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsAmenazasPorNivelRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento.ObtenerTotalAmenazasPorNivelAndSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same per-level count as the agent version, narrowed to one segment. COUNT(DISTINCT)
            ' stops duplicate link rows from inflating a level, and levels with no threats are
            ' missing, not zero.
            Dim sql As String = "SELECT eas.idAgente, nr.idNivel, nr.colorNivel, COUNT(DISTINCT ea.idEstudioAmenaza) AS TotalAmenazas " & _
                                " FROM EstudioAmenazaSegmento eas " & _
                                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eas.idEstudioAmenaza " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                                " INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
                                " WHERE ea.idEstudio = @idEstudio AND eas.idAgente = @idAgente AND eas.idSegmento = @idSegmento " & _
                                " GROUP BY eas.idAgente, nr.idNivel, nr.colorNivel ORDER BY nr.idNivel"
            ' Upper bound 2 gives three slots, matching @idEstudio, @idAgente and @idSegmento.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            params(2) = New CmdParameter("@idSegmento", idSegmento)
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
        ''' The segment's threats in one cell of the probability and impact matrix.
        ''' </summary>
        Public Function ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento.ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto
            ' Uses the Friend constants of DaoEstudioAgente, so any change there also changes this
            ' query. The segment link table takes the place of the agent link. The WHERE must
            ' still name the aliases ea, p and i that the shared text defines.
            Dim sql As String = DaoEstudioAgente.SelectAmenazaProbabilidadImpacto & DaoEstudioAgente.FromAmenazaProbabilidadImpacto & _
                                " INNER JOIN EstudioAmenazaSegmento eas ON eas.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                " WHERE ea.idEstudio = @idEstudio AND eas.idAgente = @idAgente AND eas.idSegmento = @idSegmento " & _
                                " AND p.valorProbabilidad = @valorProbabilidad AND i.valorImpacto = @valorImpacto"
            ' Five slots, one for each placeholder: study, agent, segment, probability value and
            ' impact value.
            Dim params() As CmdParameter = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            params(2) = New CmdParameter("@idSegmento", idSegmento)
            params(3) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            params(4) = New CmdParameter("@valorImpacto", valorImpacto)
            Return ConsultarAmenazas(sql, params)
        End Function

        ''' <summary>
        ''' Every threat of the segment in the study with its probability, impact and inherent risk,
        ''' whatever its matrix cell.
        ''' </summary>
        Public Function ConsultarAmenazasPoridAgenteGeneradorAndidSegmentoAndidEstudio(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento.ConsultarAmenazasPoridAgenteGeneradorAndidSegmentoAndidEstudio
            Dim sql As String = DaoEstudioAgente.SelectAmenazaProbabilidadImpacto & DaoEstudioAgente.FromAmenazaProbabilidadImpacto & _
                                " INNER JOIN EstudioAmenazaSegmento eas ON eas.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                " WHERE ea.idEstudio = @idEstudio AND eas.idAgente = @idAgente AND eas.idSegmento = @idSegmento"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idAgente", idAgente)
            params(2) = New CmdParameter("@idSegmento", idSegmento)
            Return ConsultarAmenazas(sql, params)
        End Function

        ''' <summary>
        ''' Counts link rows for the segment across all studies. A result above zero means some
        ''' study threat still refers to it.
        ''' </summary>
        Public Function ContarSegmentoEnEstudioAmenazaSegmento(ByVal idSegmento As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento.ContarSegmentoEnEstudioAmenazaSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idSegmento", idSegmento)
            Try
                ' COUNT(*) always returns one row, so CInt never gets Nothing. The Finally still
                ' closes the connection after the value has been read for return.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaSegmento WHERE idSegmento = @idSegmento", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
