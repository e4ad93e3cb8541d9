' Lists the finished (terminado = 1) selected TrabajoAuditoria rows of one company for one fiscal
' year. Each row carries its type, final state and candidate start and end dates, plus real hours
' summed from AvanceAuditoria over the linked study. Start and end dates can be matched exactly or
' left unfiltered.
Imports Com.Alvozo.AccesoDatos

Namespace audGestionDeLaAuditoria
Public Class audDaoGestionAuditoria
    ''' <summary>
    ''' FechaInicio and FechaFin act as optional equality filters, while Annofiscal must match the
    ''' AnoFiscal row joined from the candidate.
    ''' </summary>
    Public Function ConsultarEstaod(ByVal idEmpresa As Integer, ByVal FechaInicio As Date, ByVal FechaFin As Date, ByVal Annofiscal As Integer) As DataSet

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The id and name are concatenated as text, for example '12 - Name'. EstadoFinalAuditoria
        ' falls back to 'IA' when no Estudio row is linked. HorasReales are pre-summed per
        ' idEstudio in a derived table so that several AvanceAuditoria rows do not multiply the
        ' result rows, and they default to 0.
        Dim Sql As String = "   SELECT (CONVERT(VARCHAR, T.idTrabajoAuditoria) + ' - ' + T.NombreTrabajoAuditoria ) as Auditoria,  " & _
        " (CONVERT(VARCHAR, T.idTipoAuditoria) + ' - ' + TipoAuditoria.NombreAuditoria ) as TipoAuditoria,  " & _
        " ISNULL(Estudio.EstadoFinalAuditoria ,'IA') AS EstadoFinalAuditoria,  " & _
        " TP.fechainicio,TP.fechafin,duracionEstimada,ISNULL(AvanceTotalAuditoria.HorasReales,0) AS HorasReales,  " & _
        " T.idTrabajoAuditoria,T.idTipoAuditoria,  " & _
        " t.idEmpresa,  " & _
        " TS.annoFiscal  " & _
        " FROM TrabajoAuditoria T   " & _
        " INNER JOIN TrabajoAuditoriaSeleccionado TS ON TS.idTrabajoAuditoria = T.idTrabajoAuditoria  " & _
        "   AND TS.idEmpresa = T.idEmpresa   " & _
        "  INNER JOIN TrabajoAudCandidatoInternas TP ON TP.idTrabajoAudCandidato=TS.idtrabajoAuditoria  " & _
        " INNER JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria = T.idTipoAuditoria  " & _
        "   LEFT JOIN INT_AuditoriaEstudio  " & _
        "   ON INT_AuditoriaEstudio.idTrabajo = T.idTrabajoAuditoria  " & _
        "   AND INT_AuditoriaEstudio.annoFiscal = TS.annoFiscal    " & _
        "  LEFT JOIN ( " & _
        " 		SELECT idEstudio,SUM(HorasReales) as HorasReales " & _
        " 		FROM AvanceAuditoria " & _
        " 		GROUP BY idEstudio  " & _
        " )  AvanceTotalAuditoria ON AvanceTotalAuditoria.idEstudio=INT_AuditoriaEstudio.idEstudio  " & _
        " LEFT JOIN Estudio ON Estudio.idEstudio=INT_AuditoriaEstudio.idEstudio  " & _
        " LEFT JOIN AnoFiscal A ON A.Annofiscal = TP.AnnoFiscal  " & _
        " WHERE T.idEmpresa = @idEmpresa  " & _
        "   AND TS.terminado = 1  " & _
        "   AND TP.fechainicio = ISNULL(@FechaInicio,TP.Fechainicio)  " & _
        " AND TP.fechafin = ISNULL(@FechaFin,TP.FechaFin)  " & _
        " AND A.Annofiscal=@annoFiscal "
        Dim DtsEstado As New DataSet
        Dim Args(4) As CmdParameter
        Args(0) = New CmdParameter("@idEmpresa", idEmpresa)

        ' A start date equal to 01/01/1900 is sent as DBNull, so ISNULL compares each row's
        ' fechainicio with itself and keeps every row that has a start date.
        If FechaInicio = "01/01/1900" Then
            Args(2) = New CmdParameter("@FechaInicio", DBNull.Value)
        Else
            ' Rebuilding the date from year, month and day drops any time of day, so the equality
            ' test compares calendar dates only.
            Args(2) = New CmdParameter("@FechaInicio", New Date(Year(FechaInicio), Month(FechaInicio), Day(FechaInicio)))
        End If

        ' The end date follows the same 01/01/1900 rule and time truncation as the start date.
        If FechaFin = "01/01/1900" Then
            Args(3) = New CmdParameter("@FechaFin", DBNull.Value)
        Else
            Args(3) = New CmdParameter("@FechaFin", New Date(Year(FechaFin), Month(FechaFin), Day(FechaFin)))
        End If

        Args(4) = New CmdParameter("@annoFiscal", Annofiscal)
        db.ExecuteQuery(DtsEstado, Sql, CommandType.Text, Args)
        Return DtsEstado
    End Function


End Class
End Namespace
