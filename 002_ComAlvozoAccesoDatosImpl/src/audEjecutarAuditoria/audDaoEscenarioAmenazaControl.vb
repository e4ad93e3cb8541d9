' Reads and changes how an audit study links its controls to threats and scenarios, including the
' ByPass_EstudioEscenarioAmenazaControl table of scenario, threat and threat-control triples and
' the ESTADO_BYPASS flag on EstudioAmenazaControl. Each method gets a database service from the
' locator, builds parameterized SQL text and either fills a DataSet or returns the row count from
' ExecuteNonQuery. The write functions catch any exception, return -1 and call Close in Finally,
' while the two queries and the Sub do neither.
' GuardarControlesporEscenarioyAmenazadeTablaEstudioamenazaControl copies only rows whose
' ESTADO_BYPASS is NULL and the ActualizarByPass methods set it to 'S', so they must run copy
' first, then mark, or nothing gets copied.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoEscenarioAmenazaControl

    ''' <summary>
    ''' Returns one row per distinct control and study pair where the control is attached to a
    ''' scenario-threat link, so an empty table means the control is not used in any scenario
    ''' evaluation. Because the argument is an Integer, a value is always bound and the ISNULL
    ''' fallback to the column itself is never used, so this filters to that single control.
    ''' </summary>
    Function ControlesqueestanEnEvaluacionynoModificarlosporquedañaEvaluacion(ByVal idControl As Integer) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
          " SELECT DISTINCT EEAC.idControl,EE.idEstudio " & _
          " FROM EstudioEscenarioAmenazaControl EEAC " & _
          " INNER JOIN EstudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
          " INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
          " WHERE EEAC.idControl = ISNULL(@idControl,EEAC.idControl)"

        Dim ds As New DataSet
        Dim _comm As CmdParameter() = {New CmdParameter("@idControl", idControl)}

        ' Not wrapped in Try, so database errors reach the caller, and Close is not called here.
        db.ExecuteQuery(ds, sql, CommandType.Text, _comm)

        Return ds
    End Function

    ''' <summary>
    ''' Deletes the TecnicaAuditoriaControl rows of the study's selected techniques whose control is
    ''' no longer kept. A control is kept only if it is linked through
    ''' EstudioEscenarioAmenazaControl to a threat of this study that is selected (seleccion=1), has
    ''' inherent risk value 3 or 4 and has protection value 1 or 2. For example, if control 10's
    ''' only threat in study 5 has inherent risk 2, that threat leaves the inner IN list, control 10
    ''' is not kept, and its technique link is deleted. The inner joins also drop controls lacking
    ''' class, type or description rows, which makes those eligible for deletion too.
    ''' </summary>
    Function BorrarControlesdeEtapa5queyanopasanyEstanasociadosEnEtapa6(ByVal idEstudio As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = " " & _
          " DELETE FROM TecnicaAuditoriaControl " & _
          " WHERE idTecnicaAuditoriaControl IN " & _
          " ( " & _
          " 	SELECT TecnicaAuditoriaControl.idTecnicaAuditoriaControl  " & _
          " 	FROM Control   " & _
          " 	INNER JOIN TecnicaAuditoriaControl ON TecnicaAuditoriaControl.idControl = Control.idControl " & _
          " 	INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada " & _
          " 	INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id  " & _
          " 	WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
          " 	  AND TecnicaAuditoriaControl.idControl NOT IN ( " & _
          " 				SELECT Distinct EEAC.idControl " & _
          " 				FROM EstudioEscenarioAmenazaControl EEAC " & _
          " 				INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
          " 				INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
          " 				INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
          " 				INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
          " 				INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
          " 				INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
          " 				INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & _
          " 				INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & _
          " 				INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
          " 				INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion " & _
          " 				WHERE EA.idEstudio=@idEstudio " & _
          " 				AND ea.idAmenaza IN    " & _
          " 							(    " & _
          " 							   SELECT DISTINCT a.idAmenaza    " & _
          " 							   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,    " & _
          " 							   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,    " & _
          " 							   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,    " & _
          " 							   ProtExistenteRiesgoResidualEmpresa pee,    " & _
          " 							   DescripcionModificada dri,    " & _
          " 							   DescripcionModificada dpe, DescripcionModificada drr    " & _
          " 							   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p    " & _
          " 							   WHERE eao.idEstudio = @idEstudio    " & _
          " 							   AND eao.idArea = ao.idArea    " & _
          " 							   AND eao.idEstudioArea = eaa.idEstudioArea    " & _
          " 							   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza    " & _
          " 							   AND ea.idAmenaza = a.idAmenaza    " & _
          " 							   AND ea.seleccion=1    " & _
          " 							   AND ea.idRiesgoInherente = ri.idRiesgo    " & _
          " 							   AND ri.idRiesgo = rie.idRiesgo    " & _
          " 							   AND rie.idDescripcion = dri.idDescripcion    " & _
          " 							   AND rie.idEmpresa = ea.idEmpresa    " & _
          " 							   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa    " & _
          " 							   AND pee.idProteccion = pe.idProteccion    " & _
          " 							   AND pee.idDescripcionPE = dpe.idDescripcion    " & _
          " 							   AND pee.idDescripcionRR = drr.idDescripcion    " & _
          " 							   AND pee.idEmpresa = ea.idEmpresa    " & _
          " 								AND p.idNivel = nr2.idNivel    " & _
          " 								AND ri.idNivel = nr1.idNivel    " & _
          " 								AND pe.idProteccion = p.idProteccion    " & _
          " 								and pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4)    " & _
          " 							) " & _
          " 				GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto " & _
          " 	) " & _
          " ) "
        Try

            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudio ", idEstudio)}

            ' The return value is the number of TecnicaAuditoriaControl rows deleted.
            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)

        Catch
            ' Any exception, including a SQL error, is turned into -1, so callers cannot tell the
            ' cause.
            Return (-1)
        Finally
            ' Runs on success and on failure, after the return value has already been decided.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' For each scenario, threat and threat-control triple that appears more than once, deletes
    ''' only the copy with the highest id, across the whole table rather than a single study. With
    ''' three copies having ids 7, 9 and 12, one call deletes 12 and leaves 7 and 9, so a second
    ''' call is needed to get down to one row.
    ''' </summary>
    Function BorrarDuplicadosEnTablaByPass() As Integer

        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
        " DELETE FROM ByPass_EstudioEscenarioAmenazaControl " & _
        " WHERE idEstudioEscenarioAmenazaControl in ( " & _
        " SELECT max(idEstudioEscenarioAmenazaControl) " & _
        " FROM ByPass_EstudioEscenarioAmenazaControl " & _
        " GROUP BY idEstudioEscenario,idEstudioamenaza ,idAmenazaControl " & _
        " HAVING COUNT(1) > 1 " & _
        " ) "
        Try

            ' This returns the number of rows deleted, and -1 means failure.
            Return db.ExecuteNonQuery(sql, CommandType.Text, New CmdParameter() {})

        Catch
            Return (-1)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds one triple only when the same three ids are not already present, so repeated calls for
    ''' the same selection do not add copies. The existence check and the insert are sent as one
    ''' batch.
    ''' </summary>
    Function AgregarControlesporEscenarioyAmenaza(ByVal idEstudioEscenario As Integer, ByVal idEstudioAmenaza As Integer, ByVal idAmenazaControl As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
         " IF NOT EXISTS ( " & _
         " SELECT TOP 1 1 " & _
         " FROM ByPass_EstudioEscenarioAmenazaControl " & _
         " WHERE  idEstudioEscenario = @idEstudioEscenario " & _
         " AND idEstudioAmenaza=@idEstudioAmenaza AND idAmenazaControl= @idAmenazaControl " & _
         " )  " & _
         " INSERT INTO ByPass_EstudioEscenarioAmenazaControl (idEstudioEscenario,idEstudioAmenaza,idAmenazaControl)  " & _
         " VALUES (@idEstudioEscenario,@idEstudioAmenaza,@idAmenazaControl) "
        Try
            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudioEscenario ", idEstudioEscenario), New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza), New CmdParameter("@idAmenazaControl", idAmenazaControl)}

            ' Returns the count reported for the batch, or -1 through the Catch below.
            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)
        Catch
            Return (-1)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Removes a single ByPass row by its key, which is the EstudioAmenazaCtl column returned by
    ''' ControlesPorAmenazayEscenario.
    ''' </summary>
    Function EliminarControlesporEscenarioyAmenaza(ByVal idEstudioEscenarioAmenazaControl As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
         "  DELETE FROM ByPass_EstudioEscenarioAmenazaControl " & _
         "  WHERE idEstudioEscenarioAmenazaControl= @idEstudioEscenarioAmenazaControl "
        Try
            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudioEscenarioAmenazaControl ", idEstudioEscenarioAmenazaControl)}

            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)
        Catch
            Return (-1)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Copies into the ByPass table every triple formed by a selected threat of this study and
    ''' company, each scenario linked to that threat, and each of its EstudioAmenazaControl rows
    ''' whose ESTADO_BYPASS is still NULL. Triples already in the table are skipped by comparing
    ''' text keys built with str(), which right-pads each id to ten characters so the pieces line
    ''' up. For example, threat 12, scenario 3 and control 40 become '        12' + ' ' + '
    ''' 3' + ' ' + '        40' on both sides of NOT IN. The key is built in the same order, threat
    ''' then scenario then control, on both sides. ORDER BY only sets the order in which rows are
    ''' inserted.
    ''' </summary>
    Function GuardarControlesporEscenarioyAmenazadeTablaEstudioamenazaControl(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
         "  INSERT INTO ByPass_EstudioEscenarioAmenazaControl (idEstudioEscenario,idEstudioAmenaza,idAmenazaControl)" & _
         "   SELECT EstudioEscenario.idEstudioEscenario, EstudioAmenaza.idEstudioAmenaza, EstudioAmenazaControl.idAmenazaControl" & _
         "   FROM EstudioAmenaza" & _
         "   INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza" & _
         "   INNER JOIN EstudioAmenazaEscenario ON EstudioAmenazaEscenario.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza" & _
         "   INNER JOIN EstudioEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario" & _
         "   INNER JOIN EstudioAmenazaControl ON EstudioAmenazaControl.idEstudioAmenaza=EstudioAmenaza.idEstudioAmenaza" & _
         "   WHERE EstudioAmenaza.idEstudio = @idEstudio" & _
         "   AND EstudioAmenaza.idEmpresa = @idEmpresa" & _
         "   AND EstudioAmenaza.seleccion = 1" & _
         "   AND ESTADO_BYPASS IS NULL  " & _
         "   AND str(EstudioAmenaza.idEstudioAmenaza) + ' ' + str(EstudioEscenario.idEstudioEscenario) + ' ' + str(EstudioAmenazaControl.idAmenazaControl)  " & _
         "   NOT IN (" & _
         "             SELECT str(idEstudioAmenaza) + ' ' + str(idEstudioEscenario) + ' ' + str(idAmenazaControl)" & _
         "             FROM ByPass_EstudioEscenarioAmenazaControl" & _
         "            )" & _
         "   ORDER BY Amenaza.idAmenaza "
        Try
            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudio ", idEstudio), New CmdParameter("@idEmpresa", idEmpresa)}

            ' Returns the number of triples inserted, or -1 on failure.
            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)
        Catch
            Return (-1)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Marks every still-unmarked control row of one study threat with 'S'. Rows already marked are
    ''' left alone, so the returned count covers only the newly marked rows.
    ''' </summary>
    Function ActualizarByPassdeTablaEstudioamenazaControlporEscenario(ByVal idEstudioamenaza As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
         " UPDATE EstudioAmenazaControl " & _
         " SET ESTADO_BYPASS= 'S' " & _
         " WHERE EstudioAmenazaControl.idEstudioAmenaza=@idEstudioAmenaza " & _
         " AND ESTADO_BYPASS IS NULL "
        Try
            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudioamenaza ", idEstudioamenaza)}

            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)
        Catch
            Return (-1)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Marks with 'S' the EstudioAmenazaControl rows matched by the same joins and filters used by
    ''' GuardarControlesporEscenarioyAmenazadeTablaEstudioamenazaControl. It therefore covers the
    ''' rows that method copied plus those it skipped as already present. Because of the inner join
    ''' to scenarios, control rows of a selected threat with no linked scenario stay NULL.
    ''' </summary>
    Function ActualizarByPassdeTablaEstudioamenazaControl(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = " " & _
         " UPDATE EstudioAmenazaControl " & _
         " SET ESTADO_BYPASS= 'S' " & _
         " WHERE EstudioAmenazaControl.idEstudioAmenazaControl  IN (" & _
         "        SELECT DISTINCT EstudioAmenazaControl.idEstudioAmenazaControl" & _
         "        FROM EstudioAmenaza" & _
         "        INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza" & _
         "        INNER JOIN EstudioAmenazaEscenario ON EstudioAmenazaEscenario.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " & _
         "        INNER JOIN EstudioEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario" & _
         "        INNER JOIN EstudioAmenazaControl ON EstudioAmenazaControl.idEstudioAmenaza=EstudioAmenaza.idEstudioAmenaza" & _
         "        WHERE EstudioAmenaza.idEstudio = @idEstudio " & _
         "        AND EstudioAmenaza.idEmpresa = @idEmpresa  " & _
         "        AND EstudioAmenaza.seleccion = 1 " & _
         "        AND ESTADO_BYPASS IS NULL  " & _
         ") "
        Try
            Dim _comm As CmdParameter() = {New CmdParameter("@idEstudio ", idEstudio), New CmdParameter("@idEmpresa", idEmpresa)}

            Return db.ExecuteNonQuery(sql, CommandType.Text, _comm)
        Catch
            Return (-1)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lists every control of the company with its class and type texts, and shows whether it is in
    ''' the ByPass table for the given threat and scenario. Seleccionado holds the control id or 0,
    ''' AmenazaCtl holds the threat-control id or 0, and EstudioAmenazaCtl holds the ByPass key or
    ''' 0. A control linked through several threat-control rows for the same pair appears once per
    ''' row.
    ''' </summary>
    Function ControlesPorAmenazayEscenario(ByVal idEmpresa As Integer, _
                                           ByVal idEstudioAmenaza As Integer, _
                                           ByVal idEstudioEscenario As Integer, _
                                           ByVal idControl As String, _
                                           ByVal descripcionControl As String) As DataSet

        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String = " " & _
            " SELECT Control.idControl, Control.descripcionControl, Control.detalleControl, Control.idClase, " & _
            " Control.idTipo, Clase.texto AS ClaseControl, Tipo.texto AS TipoControl, IsNull(ControlAmenaza.idControl, 0) AS Seleccionado, " & _
            " IsNull(ControlAmenaza.idAmenazaControl, 0) AS AmenazaCtl, IsNull(ControlAmenaza.idEstudioEscenarioAmenazaControl, 0) AS EstudioAmenazaCtl " & _
            " FROM Control " & _
            " INNER JOIN TipoControl ON TipoControl.idTipo = Control.idTipo  " & _
            " INNER JOIN DescripcionModificada AS Tipo ON Tipo.idDescripcion = TipoControl.idDescripcion  " & _
            " INNER JOIN ClaseControl ON ClaseControl.idClase = Control.idClase  " & _
            " INNER JOIN DescripcionModificada AS Clase ON Clase.idDescripcion = ClaseControl.idDescripcion  " & _
            " LEFT JOIN (" & _
            "          SELECT AmenazaControl.idControl, AmenazaControl.idAmenazaControl, ByPass_EstudioEscenarioAmenazaControl.idEstudioEscenarioAmenazaControl" & _
            "          FROM AmenazaControl" & _
            "          INNER JOIN ByPass_EstudioEscenarioAmenazaControl ON ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl = AmenazaControl.idAmenazaControl " & _
            "          WHERE ByPass_EstudioEscenarioAmenazaControl.idEstudioAmenaza = @idEstudioAmenaza " & _
            "              AND idEstudioEscenario= @idEstudioEscenario) AS ControlAmenaza " & _
            " ON ControlAmenaza.idControl = Control.idControl  " & _
            " WHERE Control.idEmpresa = @idEmpresa "
        ' Filters are appended only for non-empty text, and the parameter is DBNull only when the
        ' text is empty, so the IsNull fallbacks in these clauses never apply. The text id is
        ' compared with the numeric column by SQL Server's implicit conversion.
        If idControl <> "" Then
            sql &= "AND Control.idControl = IsNull(@idControl, Control.idControl) "
        End If
        If descripcionControl <> "" Then
            ' The value is wrapped in % below, so this is a contains match: "caja" becomes
            ' '%caja%'.
            sql &= "AND Control.descripcionControl LIKE IsNull(@descripcionControl, Control.descripcionControl) "
        End If
        ' Column 8 is Seleccionado, so controls already in the ByPass table come first, each group
        ' ordered by id.
        sql &= "ORDER BY 8 DESC, Control.idControl"

        Dim ds As New DataSet
        ' All five parameters are always passed, even when their filter clause was not appended.
        Dim _comm As CmdParameter() = {New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza), _
                                       New CmdParameter("@idEmpresa", idEmpresa), _
                                       New CmdParameter("@idControl", IIf(idControl = "", DBNull.Value, idControl)), _
                                       New CmdParameter("@descripcionControl", IIf(descripcionControl = "", DBNull.Value, "%" & descripcionControl & "%")), _
                                       New CmdParameter("@idEstudioEscenario", idEstudioEscenario)}

        ' Errors are not caught here and Close is not called, as in the first query.
        db.ExecuteQuery(ds, sql, CommandType.Text, _comm)

        Return ds

    End Function

    ''' <summary>
    ''' Deletes every control link of one threat-scenario pair. After this, those controls stop
    ''' showing in ControlesqueestanEnEvaluacionynoModificarlosporquedañaEvaluacion and can be
    ''' removed by BorrarControlesdeEtapa5queyanopasanyEstanasociadosEnEtapa6. The method has no
    ''' Try, so failures go to the caller.
    ''' </summary>
    Sub EliminarRelacionAmenazaControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer)
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sql As String = "DELETE FROM EstudioEscenarioAmenazaControl " & _
            "WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario "

        Dim _comm As CmdParameter() = {New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)}

        db.ExecuteCommand(sql, CommandType.Text, _comm)

    End Sub

End Class
End Namespace
