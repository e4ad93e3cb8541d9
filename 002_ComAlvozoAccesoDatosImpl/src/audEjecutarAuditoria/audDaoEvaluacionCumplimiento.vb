' Supports the compliance evaluation of audit sites per study threat, and the weak-site records
' that feed a later stage, with database reads and writes. Every method asks
' LocalizadorAccesoDatos for an IDataBase service and builds parameterised SQL text. It then
' either fills a fresh DataSet with ExecuteQuery or returns the affected-row count from
' ExecuteNonQuery. Empty optional string filters are sent as DBNull, and the SQL compares columns
' with isnull(@param, column), so a missing filter admits every non-null value. The write methods
' return -1 on any exception and close the service in Finally.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
''' <summary>
''' Holds no fields. Each method obtains its own IDataBase, so calls share nothing but the rows they
''' read and write in the database.
''' </summary>
Public Class audDaoEvaluacionCumplimiento


    ''' <summary>
    ''' Obtier Motivo con Id y Nombre por Sitio y amenaza
    ''' </summary>
    Public Function MotivosconIdyNombreporSitioyAmenaza(ByVal IdEstudio As Integer, _
                                ByVal idEtapa As String, _
                                Optional ByVal idSitioSeleccionado As String = "", _
                                Optional ByVal idEstudioAmenaza As String = "") As DataSet
        ' Returns one row per distinct selected reason (idMotivoIoNC, Motivo) recorded for the
        ' study and stage, sorted by idMotivoIoNC. A reason counts only when three things hold.
        ' Its technique control must belong to a selected technique of that study and stage. Its
        ' site must belong to the same study and stage. Its control must be linked to a study
        ' threat that already has a compliance evaluation for a site of that study and stage.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        ' The ControlesXAmenaza derived table pairs each control with every study threat it
        ' reaches through scenarios. It keeps only threats present in
        ' EvaluacionCumplimientoporAmenazaySitio for this study and stage. A reason whose control
        ' sits under two threats joins twice, and DISTINCT collapses it to one row because only
        ' the reason columns are selected. The inner joins to AreaOrganizacional and EstudioArea
        ' drop sites missing those rows. The zone and office left joins add no column here and
        ' filter nothing.
        SQL = "  SELECT DISTINCT  MS.idMotivoIoNC,MI.Motivo " & _
                    " FROM MotivosIncumplimientoSeleccionadosE6 MS " & _
                    " INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl " & _
                    " INNER JOIN TEcnicasAuditoriaSeleccionada TS on " & _
                    " TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada " & _
                    " AND TS.Etapa = @idEtapa" & _
                    " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo " & _
                    " INNER JOIN sitio S on s.idSitio=sc.idSitio " & _
                    "        AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa " & _
                    " INNER JOIN   " & vbTab & "(" & _
                    "        SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza" & _
                            "       FROM EstudioEscenarioAmenazaControl EEAC " & _
                            "       INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
                            "       INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
                            "       INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
                            "       INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
                            "       INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
                            "       INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
                            "       INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & _
                            "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & _
                            "       INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
                            "        INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion" & vbTab & _
                    vbTab & "  WHERE ea.idEstudioAmenaza IN " & vbTab & _
                    vbTab & vbTab & "(" & _
                            vbTab & vbTab & _
                            "SELECT DISTINCT  idEstudioAmenaza " & vbTab & vbTab & vbTab & _
                            "FROM EvaluacionCumplimientoporAmenazaySitio E " & vbTab & vbTab & _
                            "INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado  " & vbTab & vbTab & _
                            "INNER JOIN sitio S ON S.idSitio=SC.idSitio" & vbTab & vbTab & _
                            "WHERE E.idEtapa=@idEtapa" & vbTab & vbTab & vbTab & vbTab & _
                            "  AND S.idEtapa=@idEtapa" & vbTab & vbTab & vbTab & vbTab & _
                            "  AND S.idEstudio=@idEstudio" & vbTab & vbTab & _
                    vbTab & vbTab & ")" & vbTab & _
                    vbTab & ") as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl" & _
                    " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC" & _
                    " INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea" & _
                    " INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea" & _
                    " LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona" & _
                    " LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
                    " WHERE TS.idEStudio= @idEstudio" & _
                    " AND idEstudioAmenaza= isnull(@idEstudioAmenaza,idEstudioAmenaza)" & _
                    " AND MS.idSitioSEleccionado= isnull(@idSitioSeleccionado,MS.idSitioSEleccionado)" & _
                    " ORDER BY  idMotivoIoNC ASC "

        ' A new DataSet is created on every call, so results never mix with an earlier query.
        ds = New DataSet

        ' ReDim paramBd(3) allocates indices 0 through 3, one per placeholder: study, stage,
        ' selected site and study threat.
        ReDim paramBd(3)
        paramBd(0) = New CmdParameter("@idEstudio", IdEstudio)
        paramBd(1) = New CmdParameter("@idEtapa", idEtapa)

        ' An empty string, which is also the default when the argument is omitted, is bound as
        ' DBNull. The isnull test then compares the column with itself, so every site passes.
        ' Example: "" keeps reasons of all selected sites, while "57" keeps only rows whose
        ' idSitioSEleccionado is 57.
        If idSitioSeleccionado = "" Then
            paramBd(2) = New CmdParameter("@idSitioSeleccionado", System.DBNull.Value)
        Else
            paramBd(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If

        ' Same convention for the threat filter. DBNull lets isnull(@idEstudioAmenaza,
        ' idEstudioAmenaza) compare the column with itself, so all evaluated threats remain, while
        ' a value restricts the result to that one study threat.
        If idEstudioAmenaza = "" Then
            paramBd(3) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            paramBd(3) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If

        ' ExecuteQuery runs the text command with the four parameters and fills ds in place. The
        ' method returns it without inspecting its rows.
        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Obtiene motivo por sitio y amenaza
    ''' </summary>
    Public Function MotivosporSitioyAmenaza(ByVal IdEstudio As Integer, _
                                    ByVal idEtapa As String, _
                                    Optional ByVal idSitioSeleccionado As String = "", _
                                    Optional ByVal idEstudioAmenaza As String = "") As DataSet
        ' Applies the same filters as MotivosconIdyNombreporSitioyAmenaza but keeps the detail
        ' columns. A reason therefore yields one row per selected site, threat and control it
        ' applies to, carrying the site label, threat id and threat description. The extra
        ' MS.Etapa = @idEtapa condition requires the reason row itself to carry the stage, not
        ' only its technique. Rows are ordered by site, threat, control and reason, so they can be
        ' grouped in that nesting while read in sequence.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        ' nombresitio example, with NULL concatenation yielding NULL: idSitio 12, area 'Finanzas',
        ' office 'Centro' and zone 'Norte' give '12-Finanzas-Centro-Norte'. With no office, the
        ' '-'+NULL part becomes '' and the label reads '12-Finanzas-Norte'. With no zone, it
        ' reads '12-Finanzas-Centro'. ControlesporSitioyAmenazaVerificados builds the same label.
        SQL = "  SELECT DISTINCT MS.idSitioSEleccionado, " & _
                    "  (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio , " & _
                " ControlesXAmenaza.idAmenaza,ControlesXAmenaza.descripcionamenaza, " & _
                " TC.idControl, " & _
                    " MS.idMotivoIoNC,MI.Motivo " & _
                    " FROM MotivosIncumplimientoSeleccionadosE6 MS " & _
                    " INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl " & _
                    " AND MS.Etapa = @idEtapa" & _
                     " INNER JOIN TEcnicasAuditoriaSeleccionada TS on " & _
                            " TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada " & _
                            " AND TS.Etapa = @idEtapa" & _
                            " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo " & _
                            "        INNER JOIN sitio S on s.idSitio=sc.idSitio " & _
                    "        AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa" & vbTab & _
                    " INNER JOIN   " & vbTab & "(" & _
                    "        SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza,A.idAmenaza,A.descripcionAmenaza" & _
                            "       FROM EstudioEscenarioAmenazaControl EEAC " & _
                            "       INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
                            "       INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
                            "       INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
                            "       INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
                            "       INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
                            "       INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
                            "       INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & _
                            "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & _
                            "       INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
                            "        INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion" & vbTab & _
                    vbTab & "  WHERE ea.idEstudioAmenaza IN " & vbTab & _
                    vbTab & vbTab & "(" & _
                            vbTab & vbTab & _
                            "SELECT DISTINCT  idEstudioAmenaza " & vbTab & vbTab & vbTab & _
                            "FROM EvaluacionCumplimientoporAmenazaySitio E " & vbTab & vbTab & _
                            "INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado  " & vbTab & vbTab & _
                            "INNER JOIN sitio S ON S.idSitio=SC.idSitio" & vbTab & vbTab & _
                            "WHERE E.idEtapa=@idEtapa" & vbTab & vbTab & vbTab & vbTab & _
                            "  AND S.idEtapa=@idEtapa" & vbTab & vbTab & vbTab & vbTab & _
                            "  AND S.idEstudio=@idEstudio" & vbTab & vbTab & _
                    vbTab & vbTab & ")" & vbTab & _
                    vbTab & ") as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl" & _
                    " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC" & _
                    " INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea" & _
                    " INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea" & _
                    " LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona" & _
                    " LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
                    " WHERE TS.idEStudio= @idEstudio" & _
                    " AND idEstudioAmenaza= isnull(@idEstudioAmenaza,idEstudioAmenaza)" & _
                    " AND MS.idSitioSEleccionado= isnull(@idSitioSeleccionado,MS.idSitioSEleccionado)" & _
                    " ORDER BY  MS.idSitioSEleccionado,ControlesXAmenaza.idAmenaza,TC.idControl,idMotivoIoNC ASC "

        ' Fresh DataSet per call, filled below and returned as it comes back from the service.
        ds = New DataSet

        ' Four parameters with the same order and meaning as in the sibling method. Study and
        ' stage always apply; selected site and study threat are optional filters.
        ReDim paramBd(3)
        paramBd(0) = New CmdParameter("@idEstudio", IdEstudio)
        paramBd(1) = New CmdParameter("@idEtapa", idEtapa)

        ' Empty selected-site text becomes DBNull, so the isnull comparison keeps every site. Any
        ' other text is passed as given and compared with MS.idSitioSEleccionado by the database.
        If idSitioSeleccionado = "" Then
            paramBd(2) = New CmdParameter("@idSitioSeleccionado", System.DBNull.Value)
        Else
            paramBd(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If

        ' Empty threat text becomes DBNull and leaves every threat from ControlesXAmenaza in the
        ' result. A value narrows the rows to that one study threat.
        If idEstudioAmenaza = "" Then
            paramBd(3) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            paramBd(3) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If

        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function

    ''' <summary>
    ''' Obtiene los controles que se verificaron por sitio,amenaza
    ''' </summary>
    Public Function ControlesporSitioyAmenazaVerificados(ByVal IdEstudio As Integer, _
                                    ByVal idEtapa As String, _
                                    Optional ByVal idTecnicaAuditoriaSeleccionada As String = "", _
                                    Optional ByVal idSitioSeleccionado As String = "", _
                                    Optional ByVal idEstudioAmenaza As String = "") As DataSet
        ' Lists every control of the study's selected techniques whose tipo is 'C' or 'D', paired
        ' with each selected site of the study and stage, plus any checklist answer already
        ' stored. The derived table sitios is joined only on idEstudio, so every technique control
        ' meets every site row: 3 selected sites and 10 qualifying controls give 30 rows before
        ' filters. The answer left join matches on both site and technique control. An unanswered
        ' pair still appears, with idRespuestaContestada 0, comentario '' and idRespuesta 0.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter
        ' Inside sitios the SitioCheckList join is a left join, so a site without a checklist row
        ' gets a NULL idSitioSeleccionado. The outer WHERE then compares NULL with
        ' isnull(@idSitioSeleccionado, NULL), which is never true. Such sites therefore drop out
        ' even when no site filter is given. The Control column joins id and description, so
        ' control 15 described as 'Backup' reads '15-Backup'.
        SQL = "   SELECT sitios.idSitioSeleccionado,idSitio,nombresitio,idTecnica,Nombre,descripcion,tecnicaAuditoriaControl.idControl,descripcionControl " & _
                "  ,(cast(tecnicaAuditoriaControl.idControl as varchar(50)) +'-'+ descripcionControl) as Control " & _
                "  , isnull(RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa,0) as idRespuestaContestada, tecnicaAuditoriaControl.idTecnicaAuditoriaControl" & _
                "  ,isnull(RespuestasCkeckListPruebasCumplimiento.comentario,'') as comentario" & _
                "  , isnull (respuesta.idRespuesta, 0) as idRespuesta" & _
                " , descripcionModificada.texto as descripcionRespuesta , respuesta.valorRespuesta  " & _
                " FROM tecnicaAuditoriaControl   " & _
                " INNER JOIN TecnicasAuditoriaSeleccionada ON tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada  " & _
                " AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa  " & _
                " INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id   " & _
                " LEFT JOIN Control on Control.idControl=tecnicaAuditoriaControl.idControl  " & _
                "   INNER JOIN (  " & _
                "   SELECT Sitio.idSitio,sitio.idEstudio,sitioCheckList.idSitioSeleccionado,  " & _
                "  Sitio.idArea , AreaOrganizacional.nombreArea,  Oficina.idOficina, Oficina.nombreOficina,   " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona,   " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  " & _
                "   FROM Sitio  " & _
                "  INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                "  INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea  " & _
                "  LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona   " & _
                "  LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
                "  LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
                "   WHERE Sitio.idEstudio = @idEstudio   " & _
                "   AND Sitio.idEtapa=@idEtapa" & _
                " ) AS sitios ON sitios.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio  " & _
                "  LEFT JOIN RespuestasCkeckListPruebasCumplimiento on sitios.idSitioSeleccionado=RespuestasCkeckListPruebasCumplimiento.idSitioSeleccionado" & vbTab & _
                "AND tecnicaAuditoriaControl.idTecnicaAuditoriaControl= RespuestasCkeckListPruebasCumplimiento.idTecnicaAuditoriaControl  " & _
                "  LEFT JOIN RespuestaEmpresa on RespuestaEmpresa.idRespuestaEmpresa=RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa   " & _
                "  LEFT JOIN respuesta on respuestaempresa.idRespuesta=respuesta.idRespuesta   " & _
                "  LEFT JOIN DescripcionModificada ON DescripcionModificada.Codigo=Respuesta.Codigo " & _
                " WHERE TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')   " & _
                " AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa" & vbTab & _
                " AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada)" & vbTab & _
                " AND sitios.idSitioSeleccionado=isnull(@idSitioSeleccionado,sitios.idSitioSeleccionado)     " & _
                " AND tecnicaAuditoriaControl.idControl in " & vbTab & _
                "(" & vbTab & vbTab & _
                "  SELECT DISTINCT EEAC.idControl " & vbTab & vbTab & _
                "  FROM EstudioEscenarioAmenazaControl EEAC " & vbTab & vbTab & _
                "  INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & vbTab & vbTab & _
                "  INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & vbTab & vbTab & _
                "  INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & vbTab & vbTab & _
                "  INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & vbTab & vbTab & _
                "  INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & vbTab & vbTab & _
                "  INNER JOIN Control C ON C.idControl=EEAC.idControl " & vbTab & vbTab & _
                "  INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & vbTab & vbTab & _
                "  INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & vbTab & vbTab & _
                "  INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion  " & vbTab & vbTab & _
                "  INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion " & vbTab & vbTab & _
                "  WHERE EA.idEstudioAmenaza=@idEstudioAmenaza  " & vbTab & vbTab & _
                ")" & _
                " ORDER BY idSitio,idTecnica,idControl "
        ' New DataSet for this call's result.
        ds = New DataSet

        ' Five slots, indices 0 to 4: study, stage, selected technique, selected site and study
        ' threat.
        ReDim paramBd(4)
        paramBd(0) = New CmdParameter("@idEstudio", IdEstudio)
        paramBd(1) = New CmdParameter("@idEtapa", idEtapa)
        ' Empty technique text becomes DBNull, so isnull keeps every selected technique of the
        ' study and stage. A value limits the controls to that one TecnicasAuditoriaSeleccionada
        ' row.
        If idTecnicaAuditoriaSeleccionada = "" Then
            paramBd(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", System.DBNull.Value)
        Else
            paramBd(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        ' DBNull here keeps every site that has a checklist row, while a value restricts the rows
        ' to that selected site.
        If idSitioSeleccionado = "" Then
            paramBd(3) = New CmdParameter("@idSitioSeleccionado", System.DBNull.Value)
        Else
            paramBd(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        ' The threat subquery compares EA.idEstudioAmenaza = @idEstudioAmenaza without isnull.
        ' Under SQL Server's default null handling, an empty argument sent as DBNull matches no
        ' control, and the DataSet comes back with no rows.
        If idEstudioAmenaza = "" Then
            paramBd(4) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            paramBd(4) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If

        ' Fills ds with rows sorted by idSitio, idTecnica and idControl.
        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Obtiene las amenazas por cada sitio
    ''' </summary>
    Public Function AmenazasporSitio(ByVal IdEstudio As Integer, _
                                    ByVal idEtapa As String, _
                                    Optional ByVal idEstudioAmenaza As String = "", _
                                    Optional ByVal idSitio As String = "", _
                                    Optional ByVal idSitioSeleccionado As String = "") As DataSet
        ' Returns the distinct selected study threats (seleccion = 1) whose areas have sites in
        ' the study and stage. Only threats rated valorProteccion 1 or 2 and valorRiesgoInherente
        ' 3 or 4 are kept. Example: protection 2 with inherent risk 4 qualifies, while protection
        ' 3 or inherent risk 2 excludes the threat. descripcionLista joins id and text, so threat
        ' 7 described as 'Incendio' gives '7 - Incendio'.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        ' Most joins contribute no selected column. The inner joins to risk, protection,
        ' residual-risk, description and level tables still drop threats missing any of those
        ' rows. The left joins to evaluations, ranges and their descriptions never remove a
        ' threat; they only add duplicates that DISTINCT collapses. SitioCheckList is left joined,
        ' yet the WHERE compares its idSitioSeleccionado through isnull, so sites without a
        ' checklist row fall out even with no site filter.
        SQL = "    " & _
                    " SELECT DISTINCT  a.idAmenaza, a.descripcionAmenaza,ea.idEstudioAmenaza, " & _
                    "    (CONVERT(VARCHAR, a.idAmenaza) + ' - ' + a.descripcionAmenaza) AS descripcionLista " & _
                " FROM EstudioAmenazaarea eaa " & _
                    " INNER JOIN  EstudioArea eao ON eao.idEstudioarea = eaa.idEstudioarea " & _
                    " INNER JOIN AreaOrganizacional ao ON ao.idArea = eao.idArea " & _
                    " INNER JOIN EstudioAmenaza ea  ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                    "                                    AND ea.seleccion = 1 " & _
                    " INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza" & _
                    " INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo" & _
                    " INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo " & _
                    "                                     AND rie.idEmpresa = ea.idEmpresa" & _
                    " INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion" & _
                    " INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel" & _
                     " INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON ea.idProteccionEmpresa = perrEmp.idProteccionEmpresa " & _
                    " INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion" & _
                    " INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion" & _
                    " INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel " & _
                    " INNER JOIN dbo.RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente " & _
                    "                               AND RiesgoResidual.valorproteccion=perr.valorproteccion " & _
                    " INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
                    " INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                        " INNER JOIN  sitio on sitio.idEstudioArea= eao.idEstudioArea" & vbTab & _
                    " AND Sitio.idEstudio=@idEstudio AND Sitio.idEtapa= @idEtapa " & vbTab & _
                    " AND  Sitio.idArea = ao.idArea " & vbTab & _
                    " AND Sitio.idEstudioArea = eao.idEstudioArea " & vbTab & vbTab & _
                    " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio" & _
                    " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona" & vbTab & vbTab & _
                    " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & _
                    " LEFT OUTER JOIN EvaluacionCumplimientoporAmenazaySitio ON " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & _
                    "               EvaluacionCumplimientoporAmenazaySitio.idEstudioAmenaza=EA.idEstudioAmenaza" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & _
                    "           AND EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado=SitioCheckList.idSitioSeleccionado" & vbTab & vbTab & _
                    " LEFT JOIN RangosPorcentajeCumplimientoPEyRR R on R.idRangoPorcentajeCumplimiento=EvaluacionCumplimientoporAmenazaySitio.idRangoPorcentajeCumplimiento " & vbTab & vbTab & _
                    "  LEFT JOIN DescripcionModificada as D1 ON " & vbTab & vbTab & vbTab & vbTab & vbTab & _
                    "              D1.idDescripcion=R.idDescripcionPE" & vbTab & vbTab & _
                    "  LEFT JOIN DescripcionModificada as D2 ON " & vbTab & vbTab & vbTab & vbTab & vbTab & _
                    "              D2.idDescripcion=R.idDescripcionRR " & vbTab & vbTab & _
                    "  LEFT JOIN NivelRiesgo N1 ON " & vbTab & vbTab & vbTab & vbTab & vbTab & _
                    "              N1.idNivel=R.idNivelRiesgoPE " & vbTab & vbTab & _
                    "  LEFT JOIN NivelRiesgo N2 ON " & vbTab & vbTab & vbTab & vbTab & vbTab & _
                    "             N2.idNivel=R.idNivelRiesgoRR " & vbTab & vbTab & _
                    " WHERE ea.idEstudio = @idEstudio" & vbTab & vbTab & _
                    "AND SitioCheckList.idSitioSeleccionado = isnull(@idSitioSeleccionado,SitioCheckList.idSitioSeleccionado )" & vbTab & vbTab & _
                    "AND ea.idEstudioAmenaza=isnull(@idEstudioAmenaza,ea.idEstudioAmenaza) " & vbTab & vbTab & _
                    "AND sitio.idSitio=isnull(@idSitio,Sitio.idSitio) " & vbTab & vbTab & _
                    "AND perr.valorProteccion in (1,2)  and   ri.valorRiesgoInherente in (3,4) " & _
                    "  "

        ' Fresh DataSet per call.
        ds = New DataSet

        ' Five slots. The optional filters come in the order threat, site, selected site, matching
        ' this method's signature rather than the sibling queries.
        ReDim paramBd(4)
        paramBd(0) = New CmdParameter("@idEstudio", IdEstudio)
        paramBd(1) = New CmdParameter("@idEtapa", idEtapa)
        ' An empty threat string becomes DBNull, turning its isnull comparison into
        ' ea.idEstudioAmenaza = ea.idEstudioAmenaza, so every qualifying threat remains.
        If idEstudioAmenaza = "" Then
            paramBd(2) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            paramBd(2) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If
        ' idSitio filters the Sitio row itself. Example: "" keeps every site, while "12" keeps
        ' only threats reached through site 12.
        If idSitio = "" Then
            paramBd(3) = New CmdParameter("@idSitio", System.DBNull.Value)
        Else
            paramBd(3) = New CmdParameter("@idSitio", idSitio)
        End If
        ' The selected-site filter works on the checklist row and can be combined with idSitio,
        ' since both conditions must hold.
        If idSitioSeleccionado = "" Then
            paramBd(4) = New CmdParameter("@idSitioSeleccionado", System.DBNull.Value)
        Else
            paramBd(4) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If

        ' Runs the query. No ORDER BY is given, so row order is whatever the database returns.
        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Guarda la evaluacion de cumplimiento
    ''' </summary>
    Public Function GuardarEvaluacion(ByVal fila As dsEvaluacionCumplimiento.TblEvaluacionCumplimientoRow) As Integer
        ' Saves one compliance evaluation for a selected site, study threat and stage as an
        ' upsert. IF NOT EXISTS on those three keys inserts a row the first time; later saves
        ' update the four score columns. Successive saves for the same triple therefore update one
        ' row instead of adding rows. Example: the first save for site 5 and threat 9 inserts, and
        ' a later save with a new porcentajeCumplimiento rewrites that same row. Returns the
        ' affected-row count, or -1 when any exception is raised.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        ' The UPDATE branch leaves idSitioSeleccionado, idEstudioAmenaza and idEtapa untouched
        ' because they are the lookup keys. ConsultarEvaluacionPorSitioyamenaza inner-joins the
        ' saved idRangoPorcentajeCumplimiento to RangosPorcentajeCumplimientoPEyRR. A row saved
        ' with a range id missing there will not be returned by that query.
        SQL = " IF NOT EXISTS (" & _
                " SELECT TOP 1 1 " & _
                " FROM EvaluacionCumplimientoporAmenazaySitio " & _
                " WHERE idSitioSeleccionado=@idSitioSeleccionado " & _
                " AND idEstudioAmenaza=@idEstudioAmenaza " & _
                " AND idEtapa = @idEtapa " & _
                " ) " & _
                " INSERT INTO EvaluacionCumplimientoporAmenazaySitio (idSitioSeleccionado, idEstudioAmenaza, puntajeMaximoPosible, puntajeObtenido, porcentajeCumplimiento, idRangoPorcentajeCumplimiento, idEtapa) " & _
                " VALUES (@idSitioSeleccionado, @idEstudioAmenaza, @puntajeMaximoPosible, @puntajeObtenido, @porcentajeCumplimiento, @idRangoPorcentajeCumplimiento, @idEtapa )" & _
                " ELSE " & _
                " UPDATE EvaluacionCumplimientoporAmenazaySitio " & _
                " SET puntajeMaximoPosible=@puntajeMaximoPosible, " & _
                "  puntajeObtenido=@puntajeObtenido, " & _
                " porcentajeCumplimiento=@porcentajeCumplimiento, " & _
                " idRangoPorcentajeCumplimiento=@idRangoPorcentajeCumplimiento " & _
                " WHERE idSitioSeleccionado=@idSitioSeleccionado " & _
                " AND idEstudioAmenaza=@idEstudioAmenaza " & _
                " AND idEtapa = @idEtapa"
        ' The Try covers reading the typed row as well. A typed DataRow property throws when its
        ' column holds DBNull, and such a failure also lands in the Catch and becomes -1.
        Try
            ' Seven slots, indices 0 to 6. The row's idRangoPorcentaje value feeds the
            ' @idRangoporcentajeCumplimiento placeholder.
            Dim paramBd(6) As CmdParameter
            paramBd(0) = New CmdParameter("@idSitioSeleccionado ", fila.idSitioSeleccionado)
            paramBd(1) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            paramBd(2) = New CmdParameter("@puntajeMaximoPosible", fila.puntajeMaximoposible)
            paramBd(3) = New CmdParameter("@puntajeobtenido", fila.puntajeobtenido)
            paramBd(4) = New CmdParameter("@porcentajeCumplimiento", fila.porcentajeCumplimiento)
            paramBd(5) = New CmdParameter("@idRangoporcentajeCumplimiento", fila.idRangoPorcentaje)
            paramBd(6) = New CmdParameter("@idEtapa", fila.idEtapa)

            ' ExecuteNonQuery reports the rows touched by whichever branch ran, normally 1 for the
            ' insert or for the update of the existing row.
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)

            Return numRegistros
        Catch ex As Exception
            ' -1 marks failure. The exception itself is discarded, so the caller gets no detail
            ' about what failed.
            Return -1
        Finally
            ' Finally runs after either Return, so the service is closed on success and on failure
            ' alike.
            database.Close()
        End Try

    End Function

    ''' <summary>
    ''' Consulta la Evaluacion por Sitio y Amenaza
    ''' </summary>
    Public Function ConsultarEvaluacionPorSitioyamenaza(ByVal idSitioSeleccionado As String, _
                                    ByVal idEstudioAmenaza As String, _
                                    ByVal idEtapa As String, _
                                    Optional ByVal idEstudio As String = "") As DataSet
        ' Reads stored evaluations together with their range label and the protection and
        ' residual-risk texts and colours the range points to. idSitioSeleccionado and
        ' idEstudioAmenaza are required arguments, but an empty string disables either filter;
        ' idEtapa always filters. Every join is inner, so an evaluation whose range, description
        ' or level row is missing is not returned. Labels join id and text: idProteccionExistente
        ' 2 with text 'Media' gives '2-Media'.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        ' The SELECT list is split over two assignments. This first part ends with a comma, so the
        ' text appended next must begin with a column name.
        SQL = "  SELECT  " & _
                " puntajeMaximoPosible, puntajeObtenido, porcentajeCumplimiento, " & _
                "  DescripcionRangoPorcentajeCumplimiento, " & _
                "  idProteccionExistente,D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion, " & _
                "  (CONVERT(VARCHAR,idProteccionExistente)+'-'+D1.Texto) as descripcionProteccionexistente, " & _
                "  idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual, " & _
                " (CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual,"

        ' With both @idSitioSeleccionado and @idEstudioAmenaza bound as DBNull, the WHERE reduces
        ' to the stage test and returns every evaluation of that stage.
        SQL = SQL & " idSitioSeleccionado,idEstudioAmenaza" & _
                " FROM EvaluacionCumplimientoporAmenazaySitio EC " & _
                " INNER JOIN RangosPorcentajeCumplimientoPEyRR R on R.idRangoPorcentajeCumplimiento=EC.idRangoPorcentajeCumplimiento " & _
                " INNER JOIN DescripcionModificada as D1 ON D1.idDescripcion=R.idDescripcionPE " & _
                " INNER JOIN DescripcionModificada as D2 ON D2.idDescripcion=R.idDescripcionRR " & _
                " INNER JOIN NivelRiesgo N1 ON N1.idNivel=R.idNivelRiesgoPE " & _
                " INNER JOIN NivelRiesgo N2 ON N2.idNivel=R.idNivelRiesgoRR " & _
                " WHERE idSitioSeleccionado=isnull(@idSitioSeleccionado,idSitioSeleccionado)" & _
                " AND idEstudioAmenaza=isnull(@idEstudioAmenaza,idEstudioAmenaza)" & _
                " AND idEtapa=@idEtapa "
        ' A supplied idEstudio appends a condition that keeps only evaluations whose selected site
        ' maps through SitioCheckList to a Sitio of that study in the same stage. When idEstudio
        ' is empty the clause is not appended, and the stage alone limits the rows.
        If idEstudio <> "" Then
            SQL = SQL & _
                    " AND idSitioSeleccionado IN ( " & _
                    "  SELECT idSitioSeleccionado   " & _
                    " FROM SitioCheckList  " & _
                    " WHERE idSitio IN (" & _
                    "        SELECT idSitio" & _
                    "        FROM Sitio" & _
                    "        WHERE idEstudio=@idEstudio" & _
                    "        AND idEtapa=@idEtapa" & _
                    "        )" & _
                    "  )"
        End If

        ds = New DataSet

        ' Four slots whether or not the idEstudio clause was appended.
        ReDim paramBd(3)

        ' Empty text becomes DBNull so isnull keeps every selected site; otherwise the value is
        ' compared as given.
        If idSitioSeleccionado = "" Then
            paramBd(0) = New CmdParameter("@idSitioSeleccionado", System.DBNull.Value)
        Else
            paramBd(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        ' Same convention for the study threat: empty means every threat of the stage.
        If idEstudioAmenaza = "" Then
            paramBd(1) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            paramBd(1) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If
        paramBd(2) = New CmdParameter("@idEtapa", idEtapa)
        ' When idEstudio is empty, @idEstudio is still bound, as DBNull, although the SQL then
        ' holds no such placeholder. The array therefore has the same four entries in both cases.
        If idEstudio = "" Then
            paramBd(3) = New CmdParameter("@idEstudio", System.DBNull.Value)
        Else
            paramBd(3) = New CmdParameter("@idEstudio", idEstudio)
        End If
        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function

    ''' <summary>
    ''' Looks up one compliance range by id. It returns the same label and colour columns as
    ''' ConsultarEvaluacionPorSitioyamenaza plus idRangoPorcentajeCumplimiento, but no scores. An
    ''' unknown id, or a range whose description or level rows are missing, yields no rows because
    ''' all joins are inner.
    ''' </summary>
    Public Function ConsultarDatosporidRangoPorcentaje(ByVal idRangoporcentaje As Integer) As DataSet
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        ' Each range row points at two descriptions and two levels: idDescripcionPE and
        ' idNivelRiesgoPE for existing protection, idDescripcionRR and idNivelRiesgoRR for
        ' residual risk. The aliases D1/N1 and D2/N2 keep the two pairs apart.
        SQL = "  SELECT  idRangoPorcentajeCumplimiento, DescripcionRangoPorcentajeCumplimiento, " & _
          "          idProteccionExistente,D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion, " & _
          "          (CONVERT(VARCHAR,idProteccionExistente)+'-'+D1.Texto) as descripcionProteccionexistente, " & _
          "          idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual, " & _
          "         (CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual " & _
          " FROM RangosPorcentajeCumplimientoPEyRR  R " & _
          " INNER JOIN DescripcionModificada as D1 ON D1.idDescripcion=R.idDescripcionPE " & _
          " INNER JOIN DescripcionModificada as D2 ON D2.idDescripcion=R.idDescripcionRR " & _
          " INNER JOIN NivelRiesgo N1 ON N1.idNivel=R.idNivelRiesgoPE " & _
          " INNER JOIN NivelRiesgo N2 ON N2.idNivel=R.idNivelRiesgoRR " & _
          " WHERE idRangoPorcentajeCumplimiento= @idRangoPorcentaje "

        ds = New DataSet

        ReDim paramBd(0)
        ' The integer id is bound directly; there is no empty-value handling because the argument
        ' cannot be empty.
        paramBd(0) = New CmdParameter("@idRangoPorcentaje", idRangoporcentaje)


        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Consulta si un sitio ya esta marcadocomo Deblidad
    ''' </summary>
    Public Function ConsultarExistenciadeSitioConDebilidad(ByVal idSitioSeleccionado As Integer) As DataSet
        ' Returns every SitiosDebilidad row for the selected site; an empty table means the site
        ' is not marked. The one-argument InsertarSitioCondebilidad does not test for an existing
        ' mark, so this query can be run before it.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        SQL = "  SELECT *" & _
                " FROM SitiosDebilidad " & _
                " WHERE idSitioSeleccionado=@idSitioSeleccionado "

        ds = New DataSet

        ReDim paramBd(0)
        ' Bound as an integer, matching the other SitiosDebilidad methods.
        paramBd(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)


        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Eliminar sitio como debilidad
    ''' </summary>
    Public Function EliminarSitioConDeblidad(ByVal idSitioSeleccionado As Integer) As Integer
        ' Removes every SitiosDebilidad row of the selected site and returns how many were
        ' deleted: 0 when the site was not marked, -1 on any exception. Sitio copies made from the
        ' removed mark stay in place here. AsegurarEliminarSitiosqueyanopasanaPruebasSustantivas
        ' deletes such copies later.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        SQL = " DELETE FROM SitiosDebilidad " & _
                " WHERE idSitioSeleccionado=@idSitioSeleccionado "

        Try
            Dim paramBd(0) As CmdParameter
            paramBd(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)
            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            ' Close runs after the Return value is computed, on both paths.
            database.Close()
        End Try
    End Function
    ''' <summary>
    ''' Inserta el sitio para que pase a Pruebas sustantivas
    ''' </summary>
    Public Function InsertarSitioCondebilidad(ByVal idSitioSeleccionado As Integer) As Integer
        ' Marks a selected site by inserting one SitiosDebilidad row and returns 1 on success or
        ' -1 when the insert throws. The statement does not look for an existing mark, so a second
        ' call for the same site is not stopped here. This overload and the three-argument one
        ' share a name and differ only in their parameter lists.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        SQL = " INSERT INTO SitiosDebilidad (idSitioSeleccionado) " & _
              " VALUES (@idSitioSeleccionado)"

        Try
            Dim paramBd(0) As CmdParameter
            paramBd(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)
            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            database.Close()
        End Try
    End Function
    ''' <summary>
    ''' Consulta los sitios con debilidad
    ''' </summary>
    Public Function ConsultarSitiosConDebilidad(ByVal idEtapa As String, ByVal idEstudio As Integer) As DataSet
        ' Lists the weak sites of the study and stage with the Sitio columns of each original
        ' site, the literal '040407' as etapa and the SitiosDebilidad id. These are the columns
        ' the three-argument InsertarSitioCondebilidad copies into Sitio, so each row shows what
        ' that insert would write.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        SQL = "  SELECT sitio.idSitio,idArea,idZona,idOficina,'040407' as etapa ,idEstudio,SitiosDebilidad.idSitiodebilidad,idEstudioArea " & _
                " FROM SitiosDebilidad " & _
                " INNER JOIN sitioCheckList on SitiosDebilidad.idsitioSeleccionado=sitioCheckList.idSitioSeleccionado " & _
                " INNER JOIN sitio on sitioCheckList.idSitio=sitio.idSitio " & _
                " WHERE sitio.idEtapa=@idEtapa " & _
                " AND sitio.idEstudio=@idEstudio "

        ds = New DataSet

        ReDim paramBd(1)
        ' Stage first, study second, matching the placeholders in the WHERE.
        paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
        paramBd(1) = New CmdParameter("@idEstudio", idEstudio)

        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' consulta la existencia de Sitios con Deblidad en la tabla Sitaio
    ''' </summary>
    Public Function ConsultarExistenciaSitiosConDebilidadenTablaSitio(ByVal idSitioDebilidad As Integer) As DataSet
        ' Returns the Sitio rows whose idSitioDebilidad points at the given weak-site id, that is,
        ' the copies already made by the three-argument InsertarSitioCondebilidad. An empty table
        ' means no copy exists yet.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim ds As DataSet
        Dim paramBd() As CmdParameter

        SQL = "  SELECT *" & _
                " FROM Sitio " & _
                " WHERE idSitioDebilidad=@idSitioDebilidad "

        ds = New DataSet

        ReDim paramBd(0)
        paramBd(0) = New CmdParameter("@idSitioDebilidad", idSitioDebilidad)

        database.ExecuteQuery(ds, SQL, CommandType.Text, paramBd)

        Return ds
    End Function
    ''' <summary>
    ''' Inserta un sitio con Debilidad para que se evalue en Pruebas sustantivas
    ''' </summary>
    Public Function InsertarSitioCondebilidad(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idSitioDebilidad As Integer) As Integer
        ' Copies the original site of one weak-site mark into a new Sitio row. Area, zone, office,
        ' study and study area come from the original; idEtapa becomes the fixed value '040407';
        ' idSitioDebilidad links the copy back to its mark. The insert reads existing rows, so it
        ' writes nothing and returns 0 when the mark does not belong to a site of the given study
        ' and stage. No check for an existing copy is made here. Returns -1 on any exception.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        ' The SELECT columns fill the INSERT column list by position, not by name. The literal
        ' aliased etapa lands in idEtapa, so both lists must keep the same order.
        SQL = " INSERT INTO Sitio ( idArea, idZona, idOficina, idEtapa, idEstudio, idSitioDebilidad, idEstudioArea) " & _
                " SELECT idArea,idZona,idOficina,'040407' as etapa ,idEstudio,SitiosDebilidad.idSitiodebilidad,idEstudioArea " & _
                " FROM SitiosDebilidad " & _
                " INNER JOIN sitioCheckList on SitiosDebilidad.idsitioSeleccionado=sitioCheckList.idSitioSeleccionado " & _
                " INNER JOIN sitio on sitioCheckList.idSitio=sitio.idSitio " & _
                " WHERE sitio.idEtapa=@idEtapa " & _
                " AND sitio.idEstudio=@idEstudio " & _
                " AND SitiosDebilidad.idSitioDebilidad=@idSitioDebilidad "

        Try
            ' Three slots, indices 0 to 2: stage, study and weak-site id.
            Dim paramBd(2) As CmdParameter
            paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
            paramBd(1) = New CmdParameter("@idEstudio", idEstudio)
            paramBd(2) = New CmdParameter("@idSitioDebilidad", idSitioDebilidad)

            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)

            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            database.Close()
        End Try
    End Function
    ''' <summary>
    ''' Eliminar las amenazas que no conrespondan al Estudio
    ''' </summary>
    Public Function EliminarAmenazasqueyanosedebenEvaluarPruebasCumplimento(ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer
        ' Deletes stored compliance evaluations for sites of the study and stage whose study
        ' threat no longer qualifies. A qualifying threat is selected (seleccion = 1), tied to an
        ' area of the study, rated valorProteccion 1 or 2 and valorRiesgoInherente 3 or 4, and
        ' matched by a RiesgoResidual row. These are the same rating bounds AmenazasporSitio
        ' applies. Example: a threat re-rated to protection 3 loses its evaluation rows, while one
        ' at protection 2 and inherent risk 3 keeps them. Returns rows deleted, or -1 on an
        ' exception.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        ' The derived table ValoresPEyRI lists tables separated by commas with the join conditions
        ' in WHERE, which behaves as inner joins. Tables such as drr, nr2 and p add no column but
        ' still require matching rows. EliminarHallazgosSiunaAmenazayanopasaAPruebasdeCumplimiento
        ' repeats this subquery, and AmenazasporSitio holds the same 1–2 and 3–4 bounds, so a
        ' change to the rule belongs in all three.
        SQL = " DELETE FROM EvaluacionCumplimientoporAmenazaySitio WHERE idEvaluacionCumplimiento IN (" & _
                " SELECT idEvaluacionCumplimiento FROM EvaluacionCumplimientoporAmenazaySitio e " & _
                " INNER JOIN SitioCheckList ss on ss.idSitioSeleccionado=e.idSitioSeleccionado " & _
                " INNER JOIN sitio s on s.idSitio=ss.idSitio WHERE s.idetapa=@idEtapa AND s.idEstudio=@idEstudio" & _
                " AND idEstudioAmenaza NOT IN " & vbTab & _
                "(  " & vbTab & vbTab & _
                " SELECT distinct ValoresPEyRI.idEstudioAmenaza" & vbTab & vbTab & _
                " FROM  " & vbTab & " (  " & vbTab & vbTab & _
                " SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea, " & vbTab & vbTab & _
                " a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion, " & vbTab & vbTab & _
                "(CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente," & vbTab & vbTab & _
                " (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente," & vbTab & vbTab & _
                " nr1.colorNivel as colorNivel, ea.idEstudioAmenaza   " & vbTab & vbTab & _
                " FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa," & vbTab & vbTab & _
                " EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,   " & vbTab & vbTab & _
                " RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe, " & vbTab & vbTab & _
                " ProtExistenteRiesgoResidualEmpresa pee," & vbTab & vbTab & _
                " DescripcionModificada dri,  " & vbTab & vbTab & _
                " DescripcionModificada dpe, DescripcionModificada drr  " & vbTab & vbTab & _
                " ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p    " & vbTab & vbTab & _
                " WHERE eao.idEstudio = @idEstudio  " & vbTab & vbTab & _
                " AND eao.idArea = ao.idArea  " & vbTab & vbTab & _
                " AND eao.idEstudioArea = eaa.idEstudioArea  " & vbTab & vbTab & _
                " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & vbTab & vbTab & _
                " AND ea.idAmenaza = a.idAmenaza    " & vbTab & vbTab & _
                " AND ea.seleccion=1     " & vbTab & vbTab & _
                " AND ea.idRiesgoInherente = ri.idRiesgo   " & vbTab & vbTab & _
                " AND ri.idRiesgo = rie.idRiesgo    " & vbTab & vbTab & _
                " AND rie.idDescripcion = dri.idDescripcion " & vbTab & vbTab & _
                " AND rie.idEmpresa = ea.idEmpresa  " & vbTab & vbTab & _
                " AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & vbTab & vbTab & _
                " AND pee.idProteccion = pe.idProteccion " & vbTab & vbTab & _
                " AND pee.idDescripcionPE = dpe.idDescripcion  " & vbTab & vbTab & _
                " AND pee.idDescripcionRR = drr.idDescripcion  " & vbTab & vbTab & _
                " AND pee.idEmpresa = ea.idEmpresa  " & vbTab & vbTab & _
                " AND p.idNivel = nr2.idNivel    " & vbTab & vbTab & vbTab & _
                " AND ri.idNivel = nr1.idNivel  " & vbTab & vbTab & vbTab & _
                " AND pe.idProteccion = p.idProteccion  " & vbTab & vbTab & _
                " ) as ValoresPEyRI    " & vbTab & vbTab & _
                "  INNER JOIN dbo.RiesgoResidual ON   " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente  " & vbTab & vbTab & _
                " and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion " & vbTab & vbTab & _
                " INNER JOIN descripcionmodificada ON " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & vbTab & vbTab & _
                " INNER JOIN nivelriesgo ON " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.idNivel = nivelriesgo.idNivel " & vbTab & vbTab & _
                " WHERE ValoresPEyRI.ValorProteccion in (1,2)  and   ValoresPEyRI.ValorRiesgoInherente in (3,4) " & vbTab & vbTab & _
                " ) " & _
                " ) "

        Try
            ' Two slots, stage and study; @idEstudio is used both for the site filter and inside
            ' the qualifying-threat subquery.
            Dim paramBd(1) As CmdParameter
            paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
            paramBd(1) = New CmdParameter("@idEstudio", idEstudio)
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)
            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            database.Close()
        End Try
    End Function

    ''' <summary>
    ''' Elimina los Sitios que no Pasen A pruebas Sustantivas
    ''' </summary>
    Public Function EliminarSitiosqueyanopasanaPruebasSustantivas(ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer
        ' Deletes the '040407' Sitio rows of the study that were copied from a weak-site mark
        ' whose original selected site has no finding. The original site is looked up in the given
        ' stage, and a finding is a HallazgosAuditoria row with idMenu equal to that stage for the
        ' same study. A copy therefore survives only while its originating site has at least one
        ' such finding. Example: with marks for selected sites 8 and 9 and findings only for 8,
        ' the copy for 8 stays and the copy for 9 is deleted. Returns rows deleted or -1.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        ' Findings are matched on idMenu = @idEtapa. The stage argument therefore has to equal the
        ' value HallazgosAuditoria stores in idMenu, as well as the idEtapa of the original sites.
        SQL = " " & _
                " DELETE FROM Sitio " & _
                " WHERE idSitio IN (" & _
                "  SELECT idSitio " & _
                "  FROM Sitio  " & _
                "  WHERE idEstudio=@idEstudio  " & _
                "  AND idEtapa = '040407'  " & _
                "  AND idSitioDebilidad IN ( " & _
                " 	 SELECT SD.idSitioDebilidad    " & _
                " 	 FROM Sitiosdebilidad SD  " & _
                "	 INNER JOIN SitioCheckList SC ON SD.idSitioSeleccionado=SC.idSitioSeleccionado" & _
                "	 INNER JOIN Sitio S ON S.idSitio=SC.idSitio  " & _
                "	        AND S.idEtapa = @idEtapa " & _
                "	        AND S.idEstudio = @idEstudio   " & _
                "            AND SC.idSitioSeleccionado  NOT IN  " & _
                "               (SELECT idSitioSeleccionado FROM HallazgosAuditoria WHERE idMenu=@idEtapa AND idEstudio=@idEstudio)" & _
                "   )" & _
                " )"

        Try
            ' Stage and study are the only inputs; the '040407' value of the copies is fixed in
            ' the SQL text.
            Dim paramBd(1) As CmdParameter
            paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
            paramBd(1) = New CmdParameter("@idEstudio", idEstudio)

            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)
            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            database.Close()
        End Try
    End Function

    ''' <summary>
    ''' Aseguramiernto de que los Amenazas que no ingresan se eliminen 
    ''' </summary>
    Public Function AsegurarEliminarSitiosqueyanopasanaPruebasSustantivas(ByVal idEtapa As String, _
                                                                          ByVal idEstudio As Integer) As Integer
        ' Complements the previous delete by removing '040407' Sitio rows of the study whose
        ' idSitioDebilidad is set but no longer names a SitiosDebilidad row of a site in the given
        ' study and stage. That happens, for instance, after EliminarSitioConDeblidad removes the
        ' mark. Example: with marks 4 and 6 remaining, a copy pointing at 5 is deleted while
        ' copies for 4 and 6 stay. Rows with a NULL idSitioDebilidad fail the IS NOT NULL test and
        ' are not deleted here. Returns rows deleted or -1.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        SQL = " " & _
                " DELETE FROM Sitio " & _
                " WHERE idSitio IN (" & _
                " SELECT idSitio " & _
                " FROM sitio " & _
                " WHERE idEstudio= @idEstudio " & _
                " AND idEtapa = '040407' " & _
                " AND idSitioDebilidad IS NOT NULL " & _
                " AND idSitiodebilidad NOT IN " & _
                " ( " & _
                " SELECT SD.idSitioDebilidad    " & _
                " 	 FROM Sitiosdebilidad SD   " & _
                "	 INNER JOIN SitioCheckList SC ON SD.idSitioSeleccionado=SC.idSitioSeleccionado   " & _
                "	 INNER JOIN Sitio S ON S.idSitio=SC.idSitio  " & _
                "	        AND S.idEtapa = @idEtapa  " & _
                "	        AND S.idEstudio = @idEstudio  )" & _
                " )"

        Try
            Dim paramBd(1) As CmdParameter
            paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
            paramBd(1) = New CmdParameter("@idEstudio", idEstudio)

            ' The count covers only Sitio rows removed by this statement.
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)

            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            database.Close()
        End Try
    End Function
    ''' <summary>
    ''' Eliminar Hallazgos si una amenaza ya noque no pase a pruebas de Cumplimiento
    ''' </summary>
    Public Function EliminarHallazgosSiunaAmenazayanopasaAPruebasdeCumplimiento(ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer
        ' Deletes the study's HallazgosAuditoria rows whose idMenu equals the stage and whose
        ' study threat fails the qualifying rule used by
        ' EliminarAmenazasqueyanosedebenEvaluarPruebasCumplimento. That rule requires a selected
        ' threat tied to an area of the study, protection 1 or 2, inherent risk 3 or 4 and a
        ' RiesgoResidual match. Findings recorded under other idMenu values are outside the filter
        ' and stay untouched. Returns rows deleted, or -1 on an exception.
        Dim database As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim SQL As String
        Dim numRegistros As Integer

        ' The qualifying-threat subquery text matches the one in the evaluation cleanup; only the
        ' outer DELETE target and its idMenu and study filter differ.
        SQL = " DELETE FROM HallazgosAuditoria WHERE idHallazgo IN (" & _
                " SELECT idHallazgo FROM HallazgosAuditoria e WHERE idMenu=@idEtapa AND idEstudio=@idEstudio" & _
                " AND idEstudioAmenaza NOT IN " & vbTab & _
                "(  " & vbTab & vbTab & _
                " SELECT distinct ValoresPEyRI.idEstudioAmenaza" & vbTab & vbTab & _
                " FROM  " & vbTab & " (  " & vbTab & vbTab & _
                " SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea, " & vbTab & vbTab & _
                " a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion, " & vbTab & vbTab & _
                "(CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente," & vbTab & vbTab & _
                " (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente," & vbTab & vbTab & _
                " nr1.colorNivel as colorNivel, ea.idEstudioAmenaza   " & vbTab & vbTab & _
                " FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa," & vbTab & vbTab & _
                " EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,   " & vbTab & vbTab & _
                " RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe, " & vbTab & vbTab & _
                " ProtExistenteRiesgoResidualEmpresa pee," & vbTab & vbTab & _
                " DescripcionModificada dri,  " & vbTab & vbTab & _
                " DescripcionModificada dpe, DescripcionModificada drr  " & vbTab & vbTab & _
                " ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p    " & vbTab & vbTab & _
                " WHERE eao.idEstudio = @idEstudio  " & vbTab & vbTab & _
                " AND eao.idArea = ao.idArea  " & vbTab & vbTab & _
                " AND eao.idEstudioArea = eaa.idEstudioArea  " & vbTab & vbTab & _
                " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & vbTab & vbTab & _
                " AND ea.idAmenaza = a.idAmenaza    " & vbTab & vbTab & _
                " AND ea.seleccion=1     " & vbTab & vbTab & _
                " AND ea.idRiesgoInherente = ri.idRiesgo   " & vbTab & vbTab & _
                " AND ri.idRiesgo = rie.idRiesgo    " & vbTab & vbTab & _
                " AND rie.idDescripcion = dri.idDescripcion " & vbTab & vbTab & _
                " AND rie.idEmpresa = ea.idEmpresa  " & vbTab & vbTab & _
                " AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & vbTab & vbTab & _
                " AND pee.idProteccion = pe.idProteccion " & vbTab & vbTab & _
                " AND pee.idDescripcionPE = dpe.idDescripcion  " & vbTab & vbTab & _
                " AND pee.idDescripcionRR = drr.idDescripcion  " & vbTab & vbTab & _
                " AND pee.idEmpresa = ea.idEmpresa  " & vbTab & vbTab & _
                " AND p.idNivel = nr2.idNivel    " & vbTab & vbTab & vbTab & _
                " AND ri.idNivel = nr1.idNivel  " & vbTab & vbTab & vbTab & _
                " AND pe.idProteccion = p.idProteccion  " & vbTab & vbTab & _
                " ) as ValoresPEyRI    " & vbTab & vbTab & _
                "  INNER JOIN dbo.RiesgoResidual ON   " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente  " & vbTab & vbTab & _
                " and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion " & vbTab & vbTab & _
                " INNER JOIN descripcionmodificada ON " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & vbTab & vbTab & _
                " INNER JOIN nivelriesgo ON " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
                " RiesgoResidual.idNivel = nivelriesgo.idNivel " & vbTab & vbTab & _
                " WHERE ValoresPEyRI.ValorProteccion in (1,2)  and   ValoresPEyRI.ValorRiesgoInherente in (3,4) " & vbTab & vbTab & _
                " ) " & _
                " ) "

        Try
            Dim paramBd(1) As CmdParameter
            paramBd(0) = New CmdParameter("@idEtapa", idEtapa)
            paramBd(1) = New CmdParameter("@idEstudio", idEstudio)

            ' The returned count covers only HallazgosAuditoria rows. Evaluations and Sitio copies
            ' are handled by the other cleanup methods.
            numRegistros = database.ExecuteNonQuery(SQL, CommandType.Text, paramBd)

            Return numRegistros
        Catch ex As Exception
            Return -1
        Finally
            ' Close runs in Finally after the Return value is set, whether the delete succeeded or
            ' threw.
            database.Close()
        End Try
    End Function
End Class
End Namespace
