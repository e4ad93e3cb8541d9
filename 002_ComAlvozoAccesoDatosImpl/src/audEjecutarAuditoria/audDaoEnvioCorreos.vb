' Builds and runs the SQL behind automatic reminder emails for audit follow-up commitments. It
' stores one creation-date window per company, finds commitments that are due and not yet attended
' along with their functionaries and auditors, writes send logs, and keeps per-company message
' templates. Every method gets its own IDataBase from LocalizadorAccesoDatos and passes its values
' as CmdParameter arrays named after the @ placeholders in its SQL text. The write methods catch
' any exception, return -1 and close the connection in Finally, while most query methods return a
' DataSet and let exceptions reach the caller. The filtered recipient, report and study queries
' read the window saved by InsertarRangoFechaInicial and ActualizarRangoFecha, so a company must
' have that row before they return anything. The log queries read the rows written by
' InsertarLogEnviocorreoDetallado.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
''' <summary>
''' The class has no fields, so no method depends on an earlier call on the same instance. Methods
''' are linked only through the tables they read and write.
''' </summary>
Public Class audDaoEnvioCorreos


    ''' <summary>
    ''' Funcion que inserta un un rangoFechaInicial para el envío de correos para la
    ''' parametrización de distintas esmpresas.
    ''' </summary>
    ''' <param name="FechaInicial">Fecha Inicial del rango</param>
    ''' <param name="FechaFinal">Fecha final de rnago</param>
    ''' <param name="idEmpresa">empresa sobre la que se está parametrizando</param>
    ''' <returns>Numero de registros insertados</returns>
    Public Function InsertarRangoFechaInicial(ByVal FechaInicial As Date, ByVal FechaFinal As Date, ByVal idEmpresa As Integer) As Integer


        ' Each call gets a fresh data-access service and closes it in Finally, so no connection is
        ' shared between methods.
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim respuesta As Integer
        ' The IF NOT EXISTS guard keeps at most one RangosFechaEnvioRecordatorios row per
        ' idEmpresa on this path. The filtered queries read FechaInicial and FechaFinal through
        ' scalar subqueries, and SQL Server raises an error if such a subquery returns more than
        ' one row. When a row already exists, nothing is inserted and the dates passed in are
        ' ignored; ActualizarRangoFecha is what changes them.
        Dim sentencia As String = "   IF NOT EXISTS (     " & _
                                  "     SELECT TOP 1 1 " & _
                                  "     FROM RangosFechaEnvioRecordatorios " & _
                                  "     WHERE idEmpresa=@idEmpresa  " & _
                                  "     ) " & _
                                  "    INSERT INTO RangosFechaEnvioRecordatorios (FechaInicial,FechaFinal,idEmpresa)  " & _
                                  "     VALUES (@FechaInicial,@FechaFinal,@idEmpresa)    "

        Try
            ' In Visual Basic, listaParam(2) declares three slots (indexes 0 to 2), one per
            ' placeholder in the statement.
            Dim listaParam(2) As CmdParameter
            ' Rebuilding the Date from its year, month and day drops the time, so a value at 14:30
            ' is stored as midnight of that day. Study creation dates are compared against these
            ' midnights, so a study created later on the FechaFinal day falls outside the window.
            listaParam(0) = New CmdParameter("@FechaInicial ", New Date(Year(FechaInicial), Month(FechaInicial), Day(FechaInicial)))
            listaParam(1) = New CmdParameter("@FechaFinal", New Date(Year(FechaFinal), Month(FechaFinal), Day(FechaFinal)))
            listaParam(2) = New CmdParameter("@idEmpresa", idEmpresa)


            Dim numfilas As Integer
            ' ExecuteNonQuery returns the affected-row count reported by the data layer; a count
            ' of 1 means the window was created.
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' Any exception, such as a failed connection or a constraint error, is absorbed here
            ' and reported only as -1. Callers must therefore test for a negative result, because
            ' nothing is rethrown.
            respuesta = -1
        Finally
            ' Finally closes the connection on both the success path and the error path.
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Función que actualiza un el rango de fechas de inicio y fin de envio de 
    ''' correos en caso de que la parametrización se haya hecho en forma erronea.
    ''' </summary>
    ''' <param name="FechaInicial">Fecha Inical de envío </param>
    ''' <param name="FechaFinal">Fecha Final de envío </param>
    ''' <returns>Numero de registros afectados</returns>
    Public Function ActualizarRangoFecha(ByVal FechaInicial As Date, ByVal FechaFinal As Date, ByVal idEmpresa As Integer) As Integer
        Dim respuesta As Integer
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Updates every row of the company, not just one. If InsertarRangoFechaInicial never ran
        ' for that company, no row matches and the result is 0, so this method never creates the
        ' window.
        Dim sentencia As String = "   UPDATE RangosFechaEnvioRecordatorios  " & _
                                  "  SET   FechaInicial=@FechaInicial  , " & _
                                  "  FechaFinal=@FechaFinal  " & _
                                  " WHERE idEmpresa=@idEmpresa    "

        Try
            Dim listaParam(2) As CmdParameter
            ' Both dates are cut to midnight exactly as on insert, so updating and inserting the
            ' same inputs store identical values.
            listaParam(0) = New CmdParameter("@FechaInicial ", New Date(Year(FechaInicial), Month(FechaInicial), Day(FechaInicial)))
            listaParam(1) = New CmdParameter("@FechaFinal", New Date(Year(FechaFinal), Month(FechaFinal), Day(FechaFinal)))
            listaParam(2) = New CmdParameter("@idEmpresa", idEmpresa)

            Dim numfilas As Integer
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' -1 separates a failure from the 0 returned when the company has no window row yet.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' consulta los rangos de fechas con los cuales está parametrizado el envío de 
    ''' de correos a cadaempresa.
    ''' </summary>
    Public Function ConsultarRangosDefechaporEmpresa(ByVal idEmpresa As Integer)
        ' respuesta is declared without a type, so it is an Object holding either a DataSet or the
        ' Integer -1. The function's return type is Object too, so callers must check which one
        ' they got before using it as a DataSet.
        Dim respuesta
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Returns every window row of the company. With the insert guard this is at most one row,
        ' and no row means no window has been set, which leaves all window-filtered queries empty.
        Dim sentencia As String = "  SELECT idRango, FechaInicial, FechaFinal, idempresa  " & _
                                  " FROM RangosFechaEnvioRecordatorios  " & _
                                  " WHERE idEmpresa=@idEmpresa "

        Try
            Dim ds As New DataSet
            ' listaParam(0) is a one-slot array for the single @idEmpresa placeholder.
            Dim listaParam(0) As CmdParameter
            listaParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' ExecuteQuery fills the DataSet passed to it rather than returning one, so ds must
            ' exist before the call.
            oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)
            respuesta = ds
        Catch exp As Exception
            ' On failure the caller gets -1 instead of a DataSet. This is the only query method in
            ' the class that catches its own exceptions.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Función que consulta las auditorias que tienen
    ''' recomendaciones pendientes de ejecución para realizar
    ''' los recordatorios o notificacionde compromisos de seguimiento
    ''' dentro de un estudio especifico, con el fin de utilizarlo
    ''' en el BCKG para el envío masivo de correos automático
    ''' </summary>
    ''' <param name="FechaEnvio">Fecha de envío de los correos</param>
    ''' <returns>Dataset con los estudios pendientes por atender recomendaciones</returns>
    Public Function ConsultarAuditoriasconpendientesdeSeguimiento(ByVal FechaEnvio As Date, ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)
        ' Nothing here is wrapped in Try, so an error from ExecuteQuery reaches the caller as an
        ' exception, unlike in the write methods.
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Returns one row per distinct study, audit type name and delivery-letter date. A
        ' qualifying study has a commitment of the given responsibility and follow-up types that
        ' is due on or before @FechaEnvio and whose plan has no EjecucionSeguimiento row with
        ' EstadoAtencion 1 or 5. The study must belong to @idEmpresa, and its fechaCreacion must
        ' fall inside that company's stored window, both ends inclusive. If the company has no
        ' window row, the subqueries yield NULL, the comparisons are never true, and the result is
        ' empty.
        Dim sentencia As String = "        SELECT DISTINCT P.idEstudio,ES.nombreEstudio, TA.nombreAuditoria as TipoAuditoria," & _
                                    "ISNULL(CE.FechaOrigen,'01/01/1900') as FechaOrigen, " & _
                                    "       ES.FechaCreacion " & _
                                    "       FROM RecomendacionesHallazgosAuditoria R" & _
                                    "        INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                    "        INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion " & _
                                    "                AND TipoResponsabilidad=@TipoResponsabilidad " & _
                                    "                AND TipoSeguimiento=@TipoSeguimiento " & _
                                    "        INNER JOIN Estudio ES ON ES.idEstudio=P.idEstudio" & _
                                    "       INNER JOIN TipoEstudio TE ON ES.idTipoEstudio = TE.idTipoEstudio " & _
                                    "        INNER JOIN TipoAuditoria TA ON  TE.idTipoEstudio = TA.idTipoEstudio " & _
                                    "       LEFT JOIN cartadeentrega CE ON CE.idEstudio= ES.idEstudio " & _
                                    "                                   AND CE.idMenu=@idEtapa " & _
                                    "                                   AND CE.NivelInforme=@Nivelinforme" & _
                                    "       INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                    "        LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario" & _
                                    "       INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "               ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "       LEFT JOIN EjecucionSeguimiento E" & _
                                    "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento " & _
                                    "        WHERE P.fechaCompromiso<= @FechaEnvio " & _
                                    "  AND P.idPlanResponsableSeguimiento NOT IN  " & _
                                    "			( " & _
                                    "			SELECT idPlanResponsablesSeguimiento " & _
                                    "			FROM EjecucionSeguimiento " & _
                                    "			WHERE EstadoAtencion in (1,5) " & _
                                    "              ) " & _
                                    "		" & _
                                    "		AND ( ES.fechaCreacion >= ( " & _
                                    "		    SELECT FechaInicial " & _
                                    "		    FROM RangosFechaEnviorecordatorios " & _
                                    "		    WHERE idEmpresa=ES.idEmpresa " & _
                                    "		    ) " & _
                                    "		AND ES.fechaCreacion <= ( " & _
                                    "		    SELECT FechaFinal " & _
                                    "		    FROM RangosFechaEnviorecordatorios " & _
                                    "		    WHERE idEmpresa=ES.idEmpresa " & _
                                    "		    ) ) " & _
                                    "       AND ES.idEmpresa=@idEmpresa "


        ' cartadeentrega is LEFT joined on stage and report level, so a study without a matching
        ' letter still appears, with FechaOrigen replaced by the fixed placeholder from ISNULL. A
        ' study with several matching letters of different dates, or whose study type maps to
        ' several TipoAuditoria rows, appears once per combination, because DISTINCT merges only
        ' identical rows.
        Dim ds As New DataSet
        ' Six slots, indexes 0 to 5. The Funcionario and priority INNER joins still filter out
        ' plans lacking a functionary or recommendations lacking a priority row, even though none
        ' of their columns are selected.
        Dim listaParam(5) As CmdParameter
        ' @FechaEnvio is cut to midnight. If fechaCompromiso carries a time of day, a commitment
        ' due later on the send day compares greater and is left out.
        listaParam(0) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(3) = New CmdParameter("@idEtapa", idEtapa)
        listaParam(4) = New CmdParameter("@NivelInforme", NivelInforme)
        listaParam(5) = New CmdParameter("@idEmpresa", idEmpresa)
        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds

    End Function
    ''' <summary>
    ''' Función que registra en el log de envio de correos
    ''' los correos de seguimiento enviados
    ''' </summary>
    Public Function InsertarLogEnviocorreo(ByVal idUsuarioRemitente As Integer,
                                             ByVal asunto As String,
                                             ByVal Mensaje As String,
                                             ByVal TipoSeguimiento As String,
                                             ByVal idFuncionario As Integer,
                                             ByVal idAuditor As Integer,
                                             ByVal CorreoRemitente As String,
                                             ByVal Correodetinatario As String,
                                             ByVal FechaEnvio As Date) As Integer


        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim respuesta As Integer
        ' Writes one summary row per call, with subject and full message body. The
        ' per-recommendation trace goes to LogEnvioCorreosDetallado through
        ' InsertarLogEnviocorreoDetallado.
        Dim sentencia As String = "    INSERT INTO LogEnvioCorreos (idUsuarioRemitente, " & _
                                  "asunto, Mensaje, TipoSeguimiento," & _
                                  " idFuncionario, idAuditor, " & _
                                  "CorreoRemitente, Correodetinatario, FechaEnvio)  " & _
                                  " VALUES (@idUsuarioRemitente, @asunto, @Mensaje," & _
                                  " @TipoSeguimiento, @idFuncionario, @idAuditor," & _
                                  " @CorreoRemitente, @Correodetinatario, @FechaEnvio) "

        Try
            ' Nine slots, indexes 0 to 8, one for each column of the INSERT.
            Dim listaParam(8) As CmdParameter
            listaParam(0) = New CmdParameter("@idUsuarioRemitente ", idUsuarioRemitente)
            listaParam(1) = New CmdParameter("@asunto", asunto)
            listaParam(2) = New CmdParameter("@Mensaje", Mensaje)
            listaParam(3) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)

            ' 0 is the marker for no functionary: it is written as SQL NULL rather than stored as
            ' the number 0.
            If idFuncionario = 0 Then
                listaParam(4) = New CmdParameter("@idFuncionario", DBNull.Value)
            Else
                listaParam(4) = New CmdParameter("@idFuncionario", idFuncionario)

            End If

            ' Same rule for idAuditor, applied independently of idFuncionario, so both columns end
            ' up NULL when both arrive as 0.
            If idAuditor = 0 Then
                listaParam(5) = New CmdParameter("@idAuditor", DBNull.Value)
            Else
                listaParam(5) = New CmdParameter("@idAuditor", idAuditor)

            End If


            listaParam(6) = New CmdParameter("@CorreoRemitente", CorreoRemitente)
            listaParam(7) = New CmdParameter("@Correodetinatario", Correodetinatario)
            ' The send date is stored without its time, so every email logged on the same day
            ' shares one FechaEnvio value.
            listaParam(8) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))

            Dim numfilas As Integer
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' -1 on any failure; success reports the count for this single-row INSERT.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Función que registra la trazabilidad de envio de Correosdetallados
    ''' </summary>
    Public Function InsertarLogEnviocorreoDetallado(ByVal idUsuarioRemitente As Integer,
                                             ByVal TipoResponsabilidad As String,
                                             ByVal TipoSeguimiento As String,
                                             ByVal idFuncionario As Integer,
                                             ByVal idAuditor As Integer,
                                             ByVal idRecomendacion As Integer,
                                             ByVal FechaCompromiso As Date,
                                             ByVal CorreoRemitente As String,
                                             ByVal Correodetinatario As String,
                                             ByVal FechaEnvio As Date) As Integer


        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim respuesta As Integer
        ' Records, per call, one reminded recommendation with its commitment date.
        ' ConsultarLogEnviocorreoDetalladoRIoRS and ConsultarLogEnviocorreoDetalladoAA read these
        ' rows back by joining on idRecomendacion, idFuncionario and idAuditor.
        Dim sentencia As String = "    INSERT INTO LogEnvioCorreosDetallado (idUsuarioRemitente, " & _
                                  "TipoSeguimiento, TipoResponsabilidad ," & _
                                  "idFuncionario, idAuditor,idRecomendacion ," & _
                                  "FechaCompromiso, CorreoRemitente, Correodetinatario, FechaEnvio)  " & _
                                  " VALUES (@idUsuarioRemitente, @TipoSeguimiento, @TipoResponsabilidad," & _
                                  "@idFuncionario, @idAuditor, @idRecomendacion ," & _
                                  " @FechaCompromiso,@CorreoRemitente, @Correodetinatario, @FechaEnvio) "

        Try
            ' Ten slots, indexes 0 to 9, one per placeholder in the VALUES list.
            Dim listaParam(9) As CmdParameter
            listaParam(0) = New CmdParameter("@idUsuarioRemitente ", idUsuarioRemitente)
            listaParam(1) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
            listaParam(2) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            listaParam(3) = New CmdParameter("@idRecomendacion", idRecomendacion)
            ' FechaCompromiso is cut to midnight like the send date, so the log keeps only the day
            ' of the commitment.
            listaParam(4) = New CmdParameter("@FechaCompromiso", New Date(Year(FechaCompromiso), Month(FechaCompromiso), Day(FechaCompromiso)))

            ' A 0 idFuncionario is stored as NULL. Such rows never reach
            ' ConsultarLogEnviocorreoDetalladoRIoRS, which INNER joins Funcionario on this column.
            If idFuncionario = 0 Then
                listaParam(5) = New CmdParameter("@idFuncionario", DBNull.Value)
            Else
                listaParam(5) = New CmdParameter("@idFuncionario", idFuncionario)

            End If

            ' A 0 idAuditor is stored as NULL. ConsultarLogEnviocorreoDetalladoAA INNER joins
            ' Usuario on this column, so only rows with an auditor reach that query.
            If idAuditor = 0 Then
                listaParam(6) = New CmdParameter("@idAuditor", DBNull.Value)
            Else
                listaParam(6) = New CmdParameter("@idAuditor", idAuditor)

            End If


            listaParam(7) = New CmdParameter("@CorreoRemitente", CorreoRemitente)
            listaParam(8) = New CmdParameter("@Correodetinatario", Correodetinatario)
            ' This truncation lets the log queries treat a whole day's sends as one
            ' MAX(FechaEnvio) value.
            listaParam(9) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))

            Dim numfilas As Integer
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' -1 on any exception; the exception itself is not passed on.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Función que consulta los datos del log de envio de recordatorios
    ''' de compromisos para funcionarios responsables o Supervicoes
    ''' </summary>
    Public Function ConsultarLogEnviocorreoDetalladoRIoRS(ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String, ByVal idEmpresa As Integer)

        ' Not wrapped in Try, so database errors reach the caller.
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Returns rows of the most recent send day only. The subquery takes MAX(FechaEnvio) over
        ' every detailed log row whose recommendation's finding belongs to a study of @idEmpresa,
        ' whatever its responsibility or follow-up type. The outer query then keeps rows of that
        ' day matching both given types. If the latest day holds only other types, the result is
        ' empty even when earlier days have matching rows. Rows with no idFuncionario, or whose
        ' functionary has no Cargo row, are dropped by the INNER joins.
        Dim sentencia As String = "  SELECT DISTINCT FechaEnvio,CF.idCargo,CF.NombreCargo," & _
                                    " LD.idFuncionario,F.NombreFuncionario, " & _
                                    " LD.idRecomendacion,R.descripcion, E.idEstudio,NombreEstudio, " & _
                                    " Correodetinatario, TipoSeguimiento, TipoResponsabilidad ,FechaCompromiso " & _
                                    " FROM LogEnvioCorreosDetallado LD " & _
                                    " INNER JOIN Funcionario F ON  F.idFuncionario=LD.idFuncionario " & _
                                    " INNER JOIN Cargo CF ON CF.idCargo=F.idCargo " & _
                                    " INNER JOIN RecomendacionesHallazgosAuditoria R ON R.idRecomendacion= LD.idRecomendacion " & _
                                    " INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                    " INNER JOIN Estudio E ON E.idEstudio=H.idEstudio " & _
                                    " WHERE LD.TipoResponsabilidad= @TipoResponsabilidad " & _
                                    " AND TipoSeguimiento = @TipoSeguimiento " & _
                                    " AND E.idEmpresa=@idEmpresa " & _
                                    " AND FechaEnvio = " & _
                                    " 		 	( SELECT MAX(FechaEnvio) as MaxFechaEnvio" & _
                                    " 			  FROM LogEnvioCorreosDetallado LD" & _
                                    " 			  INNER JOIN RecomendacionesHallazgosAuditoria R ON R.idRecomendacion= LD.idRecomendacion" & _
                                    " 			  INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                    " 			  WHERE H.idEstudio in " & _
                                    " 				 		 (  SELECT idEstudio " & _
                                    " 				 		 	FROM Estudio " & _
                                    " 				 		 	WHERE idEmpresa=@idEmpresa)" & _
                                    "              ) "

        Dim ds As New DataSet
        ' Three slots, indexes 0 to 2. @idEmpresa appears twice in the SQL but is bound once.
        Dim listaParam(2) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(1) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(2) = New CmdParameter("@idEmpresa", idEmpresa)

        ' With sends logged on two different days for the company, only the later day's rows come
        ' back, one per distinct combination of the selected columns.
        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds

    End Function

    ''' <summary>
    ''' Función que consulta los datos del log de envio de recordatorios
    ''' de compromisos para Auditores
    ''' </summary>
    Public Function ConsultarLogEnviocorreoDetalladoAA(ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String, ByVal idEmpresa As Integer)

        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Applies the same latest-day rule as ConsultarLogEnviocorreoDetalladoRIoRS, but for
        ' auditors: idAuditor must match a Usuario, and the profile name comes through
        ' UsuarioEstudio, Perfil and DescripcionModificada. UsuarioEstudio is not limited to the
        ' company, so an auditor with profiles in several companies gives one row per profile for
        ' each logged recommendation. The INNER join to DescripcionModificada drops auditors
        ' without a UsuarioEstudio or Perfil row, despite the LEFT joins before it.
        Dim sentencia As String = "  SELECT  DISTINCT  FechaEnvio,UsuarioEstudio.idPerfil,DescripcionModificada.texto AS nombrePerfil," & _
                                  " LD.idAuditor,Usuario.nombreUsuario + ' ' + apellidoUsuario AS Auditor," & _
                                  " LD.idRecomendacion,R.descripcion, E.idEstudio,NombreEstudio, " & _
                                  "  email, TipoSeguimiento, TipoResponsabilidad ,FechaCompromiso " & _
                                  " FROM LogEnvioCorreosDetallado LD " & _
                                  " INNER JOIN Usuario ON Usuario.idUsuario=LD.idAuditor  " & _
                                  "  LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario  " & _
                                  "  LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa   " & _
                                  "   LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil    " & _
                                  "   INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                                  " INNER JOIN RecomendacionesHallazgosAuditoria R ON R.idRecomendacion= LD.idRecomendacion " & _
                                  " INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                  "  INNER JOIN Estudio E ON E.idEstudio=H.idEstudio" & _
                                  "  WHERE LD.TipoResponsabilidad= @TipoResponsabilidad " & _
                                  " AND TipoSeguimiento = @TipoSeguimiento " & _
                                  "  AND E.idEmpresa=@idEmpresa" & _
                                  "  AND FechaEnvio = " & _
                                  " 		 	( SELECT MAX(FechaEnvio) as MaxFechaEnvio" & _
                                  " 			  FROM LogEnvioCorreosDetallado LD " & _
                                  " 			  INNER JOIN RecomendacionesHallazgosAuditoria R ON R.idRecomendacion= LD.idRecomendacion " & _
                                  " 			  INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                  " 			  WHERE H.idEstudio in " & _
                                  " 				 		 (  SELECT idEstudio " & _
                                  " 				 		 	FROM Estudio " & _
                                  " 				 		 	WHERE idEmpresa=@idEmpresa)" & _
                                  "              ) "

        Dim ds As New DataSet
        ' Three slots; @idEmpresa serves both the outer filter and the MAX subquery.
        Dim listaParam(2) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(1) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(2) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds

    End Function

    ''' <summary>
    ''' Reads the reminder template for one recipient type in one company, adding the configuring
    ''' user's full name and profile name. Although UsuarioEstudio is LEFT joined, the WHERE on
    ''' UsuarioEstudio.idEmpresa keeps only users with a UsuarioEstudio row for that same company,
    ''' so a template saved by a user without one is not returned. A user with several profiles in
    ''' the company yields one row per profile.
    ''' </summary>
    Public Function ConsultardatosMensajeConfiguracion(ByVal TipoResponsable As String, ByVal idEmpresa As Integer)

        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' nombreCompletoUsuario joins first name and surname with a space. Under SQL Server's
        ' default concatenation setting, a NULL in either part makes the whole value NULL.
        Dim sentencia As String = "  SELECT DISTINCT idMensajeRecordatorio, TipoResponsable, Asunto, MensajeParrafoInicial, MensajeRecordatorio.idUsuario, idCargo, MensajeRecordatorio.idEmpresa," & _
                                  "  DescripcionModificada.texto AS nombrePerfil," & _
                                  "  Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario " & _
                                  "   FROM MensajeRecordatorio " & _
                                  "  INNER JOIN Usuario ON Usuario.idUsuario=MensajeRecordatorio.idUsuario " & _
                                  "  LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario   " & _
                                  "  LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa   " & _
                                  "  LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil  " & _
                                  "  INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                                  " WHERE UsuarioEstudio.idEmpresa = @idEmpresa  " & _
                                  "   AND    TipoResponsable = @TipoResponsable AND " & _
                                  " MensajeRecordatorio.idEmpresa=@idEmpresa "

        Dim ds As New DataSet
        ' Two slots; @idEmpresa filters both the template and the user's company link.
        Dim listaParam(1) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoResponsable", TipoResponsable)
        listaParam(1) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds

    End Function

    ''' <summary>
    ''' Seeds the template for a recipient type and company only when none exists. An existing
    ''' template is left untouched, so this can run repeatedly without overwriting what
    ''' GuardarConfiguracionMensajes saved.
    ''' </summary>
    Public Function InsertarConfiguracionInicialMensajes(ByVal TipoResponsable As String,
                                                 ByVal asunto As String,
                                                 ByVal MensajeParrafoInicial As String,
                                                 ByVal idEmpresa As Integer,
                                                 ByVal idUsuario As Integer,
                                                 ByVal idCargo As Integer) As Integer


        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim respuesta As Integer
        ' The pair (TipoResponsable, idEmpresa) acts as the template key. The guard keeps one row
        ' per pair on this path, which the UPDATE in GuardarConfiguracionMensajes relies on to
        ' touch a single row.
        Dim sentencia As String = "   IF NOT EXISTS (     " & _
                                  "     SELECT TOP 1 1 " & _
                                  "     FROM MensajeRecordatorio " & _
                                  "     WHERE TipoResponsable = @TipoResponsable AND  " & _
                                  "  idEmpresa=@idEmpresa  " & _
                                  "     ) " & _
                                  "    INSERT INTO MensajeRecordatorio (TipoResponsable,asunto,MensajeParrafoInicial,idEmpresa,idUsuario,idCargo)  " & _
                                  "     VALUES (@TipoResponsable,@asunto,@MensajeParrafoInicial,@idEmpresa,@idUsuario,@idCargo)    "

        Try
            ' Six slots, indexes 0 to 5, one for each inserted column.
            Dim listaParam(5) As CmdParameter
            listaParam(0) = New CmdParameter("@TipoResponsable ", TipoResponsable)
            listaParam(1) = New CmdParameter("@asunto", asunto)
            listaParam(2) = New CmdParameter("@MensajeParrafoInicial", MensajeParrafoInicial)
            listaParam(3) = New CmdParameter("@idEmpresa", idEmpresa)
            listaParam(4) = New CmdParameter("@idUsuario", idUsuario)
            listaParam(5) = New CmdParameter("@idCargo", idCargo)

            Dim numfilas As Integer
            ' A count of 1 means a new template was created.
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' -1 on any exception, with no further detail.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Inserts the template for a new (TipoResponsable, idEmpresa) pair, or otherwise overwrites
    ''' the existing one's subject, opening paragraph, user and cargo. TipoResponsable and idEmpresa
    ''' are never changed here, because they are the lookup key.
    ''' </summary>
    Public Function GuardarConfiguracionMensajes(ByVal TipoResponsable As String,
                                                 ByVal asunto As String,
                                                 ByVal MensajeParrafoInicial As String,
                                                 ByVal idEmpresa As Integer,
                                                 ByVal idUsuario As Integer,
                                                 ByVal idCargo As Integer) As Integer


        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim respuesta As Integer
        ' IF ... ELSE runs exactly one branch, so the returned count is either rows inserted or
        ' rows updated. With one template per key, both are 1 on success.
        Dim sentencia As String = "   IF NOT EXISTS (     " & _
                                  "     SELECT TOP 1 1 " & _
                                  "     FROM MensajeRecordatorio " & _
                                  "     WHERE TipoResponsable = @TipoResponsable AND  " & _
                                  "  idEmpresa=@idEmpresa  " & _
                                  "     ) " & _
                                  "    INSERT INTO MensajeRecordatorio (TipoResponsable,asunto,MensajeParrafoInicial,idEmpresa,idUsuario,idCargo)  " & _
                                  "     VALUES (@TipoResponsable,@asunto,@MensajeParrafoInicial,@idEmpresa,@idUsuario,@idCargo)  " & _
                                  "   ELSE " & _
                                  " UPDATE MensajeRecordatorio " & _
                                  " SET asunto=@asunto, " & _
                                  " MensajeParrafoInicial=@MensajeParrafoInicial, " & _
                                  " idUsuario=@idUsuario, " & _
                                  " idCargo=@idCargo  " & _
                                  " WHERE TipoResponsable = @TipoResponsable AND  " & _
                                  "  idEmpresa=@idEmpresa  " & _
                                  "    "
        Try
            ' Same six values as the initial insert. The UPDATE branch reuses @TipoResponsable and
            ' @idEmpresa in its WHERE clause.
            Dim listaParam(5) As CmdParameter
            listaParam(0) = New CmdParameter("@TipoResponsable ", TipoResponsable)
            listaParam(1) = New CmdParameter("@asunto", asunto)
            listaParam(2) = New CmdParameter("@MensajeParrafoInicial", MensajeParrafoInicial)
            listaParam(3) = New CmdParameter("@idEmpresa", idEmpresa)
            listaParam(4) = New CmdParameter("@idUsuario", idUsuario)
            listaParam(5) = New CmdParameter("@idCargo", idCargo)

            Dim numfilas As Integer
            numfilas = oDataBase.ExecuteNonQuery(sentencia, CommandType.Text, listaParam)
            respuesta = numfilas
        Catch exp As Exception
            ' -1 on any exception; the caller cannot tell which branch was attempted.
            respuesta = -1
        Finally
            oDataBase.Close()
        End Try
        Return respuesta
    End Function


    ''' <summary>
    ''' Consulta los id de los menus de seguimiento
    ''' </summary>
    ''' <param name="idMenu">Id del menú</param>
    ''' <returns> Dataset con los datos de los menús</returns>
    Public Function consultarIdMenuEtapasSeguimiento(Optional ByVal idMenu As String = "")
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Keeps six-character menu ids that start with '0404' and sort between '040405' and
        ' '040407' inclusive, compared as strings. descripcionLista puts the last two characters
        ' of the id before the description, so id '040406' with description D gives '06-D'.
        Dim sentencia As String = "  SELECT idMenu,descripcion, Right(idMenu,2) + '-'+descripcion as descripcionLista " & _
                                    " FROM menu  " & _
                                    " WHERE idMenu LIKE '0404%'    " & _
                                    " AND len(idMenu)=6   " & _
                                    " AND idMenu >= '040405' and idMenu <= '040407' "
        Dim ds As New DataSet
        ' CREACIÓN DE LOS PARÁMETROS
        Dim listParam(0) As CmdParameter
        listParam(0) = New CmdParameter("@idMenu", idMenu)

        ' No Try surrounds this call, so errors reach the caller.
        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listParam)

        Return ds
    End Function

    Public Function consultarDatosFuncionariosResponsablesImplantar(ByVal TipoSeguimiento As String,
                                                                   ByVal TipoResponsabilidad As String,
                                                                   ByVal FechaEnvio As Date, ByVal idEmpresa As Integer)
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' LEFT JOIN Correo keeps functionaries without an email row (direccionCorreo is NULL) and
        ' repeats a functionary once per email row when there are several. Due means
        ' fechaCompromiso on or before @FechaEnvio; unattended means no EjecucionSeguimiento row
        ' for the plan has EstadoAtencion 1 or 5. A plan due the day before the send date with
        ' only an EstadoAtencion 2 row qualifies; the same plan with any EstadoAtencion 5 row does
        ' not.
        Dim sentencia As String = "      " & _
                                   " SELECT DISTINCT P.idFuncionario,Funcionario.nombreFuncionario,Correo.direccionCorreo " & _
                                   "      FROM RecomendacionesHallazgosAuditoria R" & _
                                   "      INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                   "      INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                   "             AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                   "             AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "      INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                   "       LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario" & _
                                   "        INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "              ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "       LEFT JOIN EjecucionSeguimiento E" & _
                                   "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN" & _
                                   "			( " & _
                                   "			SELECT idPlanResponsablesSeguimiento" & _
                                   "			FROM EjecucionSeguimiento" & _
                                   "			WHERE EstadoAtencion in (1,5)" & _
                                   "			) " & _
                                   " AND P.idEstudio in (" & _
                                   "        SELECT DISTINCT idEstudio" & _
                                   "        FROM Estudio " & _
                                   " 		WHERE idEmpresa= @idEmpresa" & _
                                   "		) " & _
                                   "  "

        Dim ds As New DataSet
        ' Four slots, indexes 0 to 3.
        Dim listaParam(3) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        ' Cut to midnight, the same way every query in this class treats @FechaEnvio.
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Returns the same recipient list as consultarDatosFuncionariosResponsablesImplantar,
    ''' restricted to studies with a matching delivery letter whose creation date lies inside the
    ''' company's window.
    ''' </summary>
    Public Function consultarDatosFuncionariosResponsablesImplantarFiltrado(ByVal TipoSeguimiento As String,
                                                                   ByVal TipoResponsabilidad As String,
                                                                   ByVal FechaEnvio As Date, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The outer query finds due, unattended plans of the given types. The IN subquery narrows
        ' them to studies of @idEmpresa that have a cartadeentrega row for @idEtapa and
        ' @NivelInforme and whose fechaCreacion lies in the company's window. Because the letter
        ' join is INNER here, a study without a matching letter contributes no recipients, while
        ' ConsultarAuditoriasconpendientesdeSeguimiento still lists that study.
        Dim sentencia As String = "      " & _
                                   " SELECT DISTINCT P.idFuncionario,Funcionario.nombreFuncionario,Correo.direccionCorreo " & _
                                   "      FROM RecomendacionesHallazgosAuditoria R" & _
                                   "      INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                   "      INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                   "             AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                   "             AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "      INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                   "       LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario" & _
                                   "        INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "              ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "       LEFT JOIN EjecucionSeguimiento E" & _
                                   "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN" & _
                                   "			( " & _
                                   "			SELECT idPlanResponsablesSeguimiento" & _
                                   "			FROM EjecucionSeguimiento" & _
                                   "			WHERE EstadoAtencion in (1,5)" & _
                                   "			) " & _
                                   " AND P.idEstudio in (" & _
                                   "        SELECT DISTINCT P.idEstudio" & _
                                   "        FROM RecomendacionesHallazgosAuditoria R " & _
                                   "         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                   "         INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion " & _
                                   "                  AND TipoResponsabilidad=@TipoResponsabilidad " & _
                                   "               AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "         INNER JOIN Estudio ES ON ES.idEstudio=P.idEstudio" & _
                                   "        INNER JOIN TipoEstudio TE ON ES.idTipoEstudio = TE.idTipoEstudio " & _
                                   "         INNER JOIN TipoAuditoria TA ON  TE.idTipoEstudio = TA.idTipoEstudio " & _
                                   "         INNER JOIN cartadeentrega CE ON CE.idEstudio= ES.idEstudio" & _
                                   "                                    AND CE.idMenu=@idEtapa" & _
                                   "                                    AND CE.NivelInforme=@Nivelinforme" & _
                                   "         INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                   "        LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario " & _
                                   "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "         LEFT JOIN EjecucionSeguimiento E" & _
                                   "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "          WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   "   AND P.idPlanResponsableSeguimiento NOT IN  " & _
                                   " 			( " & _
                                   " 			SELECT idPlanResponsablesSeguimiento " & _
                                   " 			FROM EjecucionSeguimiento " & _
                                   " 			WHERE EstadoAtencion in (1,5) " & _
                                   " 			) " & _
                                   "		AND ( ES.fechaCreacion >= ( " & _
                                   "		SELECT FechaInicial " & _
                                   "		FROM RangosFechaEnviorecordatorios " & _
                                   "		WHERE idEmpresa=ES.idEmpresa " & _
                                   "		) " & _
                                   "		AND ES.fechaCreacion <= ( " & _
                                   "		SELECT FechaFinal " & _
                                   "		FROM RangosFechaEnviorecordatorios " & _
                                   "		WHERE idEmpresa=ES.idEmpresa " & _
                                   "		) )" & _
                                   " AND ES.idEmpresa= @idEmpresa  )" & _
                                   "  "

        Dim ds As New DataSet
        ' Six slots. @TipoResponsabilidad, @TipoSeguimiento and @FechaEnvio are each used in both
        ' the outer query and the subquery.
        Dim listaParam(5) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idEtapa", idEtapa)
        listaParam(4) = New CmdParameter("@NivelInforme", NivelInforme)
        listaParam(5) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Report form of the filtered recipient query. It returns one row per study, recommendation,
    ''' commitment and functionary email, with priority text and cargo, using the same study filter
    ''' as consultarDatosFuncionariosResponsablesImplantarFiltrado.
    ''' </summary>
    Public Function ReporteResponsablesImplantaroSupervisarEnvioCorreo(ByVal TipoSeguimiento As String,
                                                                   ByVal TipoResponsabilidad As String,
                                                                   ByVal FechaEnvio As Date, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The INNER join to Cargo drops functionaries without a matching cargo, so this report can
        ' list fewer functionaries than the filtered recipient query returns for the same inputs.
        ' Several email rows for a functionary repeat that functionary's recommendation rows. The
        ' company check sits inside the IN subquery, on ES.idEmpresa, not on the outer Estudio
        ' join.
        Dim sentencia As String = "      " & _
                                   " SELECT DISTINCT P.idEstudio,ES.NombreEstudio, R.idRecomendacion,R.Descripcion, PRIO.descripcion as descripcionprioridad ," & _
                                   "       P.FechaCompromiso,Funcionario.idCargo,CF.NombreCargo,P.idFuncionario,Funcionario.nombreFuncionario,Correo.direccionCorreo " & _
                                   "        " & _
                                   "      FROM RecomendacionesHallazgosAuditoria R" & _
                                   "      INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                   "      INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                   "             AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                   "             AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "      INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                   "       INNER JOIN Cargo CF ON Funcionario.idCargo=CF.idCargo" & _
                                   "        INNER JOIN Estudio ES ON P.idEstudio=ES.idEstudio" & _
                                   "      LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario" & _
                                   "        INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "              ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "       LEFT JOIN EjecucionSeguimiento E" & _
                                   "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN" & _
                                   "			( " & _
                                   "			SELECT idPlanResponsablesSeguimiento" & _
                                   "			FROM EjecucionSeguimiento" & _
                                   "			WHERE EstadoAtencion in (1,5)" & _
                                   "			) " & _
                                   " AND P.idEstudio in (" & _
                                   "        SELECT DISTINCT P.idEstudio" & _
                                   "        FROM RecomendacionesHallazgosAuditoria R " & _
                                   "         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                   "         INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion " & _
                                   "                  AND TipoResponsabilidad=@TipoResponsabilidad " & _
                                   "               AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "         INNER JOIN Estudio ES ON ES.idEstudio=P.idEstudio" & _
                                   "        INNER JOIN TipoEstudio TE ON ES.idTipoEstudio = TE.idTipoEstudio " & _
                                   "         INNER JOIN TipoAuditoria TA ON  TE.idTipoEstudio = TA.idTipoEstudio " & _
                                   "         INNER JOIN cartadeentrega CE ON CE.idEstudio= ES.idEstudio" & _
                                   "                                    AND CE.idMenu=@idEtapa" & _
                                   "                                    AND CE.NivelInforme=@Nivelinforme" & _
                                   "         INNER JOIN Funcionario ON Funcionario.idFuncionario=P.idFuncionario" & _
                                   "        LEFT JOIN Correo ON Funcionario.idFuncionario=Correo.idFuncionario " & _
                                   "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "         LEFT JOIN EjecucionSeguimiento E" & _
                                   "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "          WHERE P.fechaCompromiso<= @FechaEnvio AND ES.idEmpresa=@idEmpresa " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN  " & _
                                   " 			( " & _
                                   " 			SELECT idPlanResponsablesSeguimiento " & _
                                   " 			FROM EjecucionSeguimiento " & _
                                   " 			WHERE EstadoAtencion in (1,5) " & _
                                   " 			) " & _
                                   "		AND ( ES.fechaCreacion >= ( " & _
                                   "		SELECT FechaInicial " & _
                                   "		FROM RangosFechaEnviorecordatorios " & _
                                   "		WHERE idEmpresa=ES.idEmpresa " & _
                                   "		) " & _
                                   "		AND ES.fechaCreacion <= ( " & _
                                   "		SELECT FechaFinal " & _
                                   "		FROM RangosFechaEnviorecordatorios " & _
                                   "		WHERE idEmpresa=ES.idEmpresa " & _
                                   "		) )" & _
                                   " )" & _
                                   "  "

        Dim ds As New DataSet
        ' Six slots in the same order as the filtered recipient query, so both can be built from
        ' the same inputs.
        Dim listaParam(5) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idEtapa", idEtapa)
        listaParam(4) = New CmdParameter("@NivelInforme", NivelInforme)
        listaParam(5) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Lists, for one functionary, every due and unattended recommendation of the given types, with
    ''' its finding, priority text, commitment date and study name.
    ''' </summary>
    Public Function consultarRecomendacionesaFuncionariosResponsablesImplantaroSupervisar(ByVal TipoSeguimiento As String,
                                                                                          ByVal TipoResponsabilidad As String,
                                                                                          ByVal FechaEnvio As Date,
                                                                                          ByVal idFuncionario As Integer)
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' No company, delivery-letter or window filter applies, so the list covers all of the
        ' functionary's due commitments of the given types. Estudio is LEFT joined through the
        ' finding's idEstudio, so a finding without a matching study still appears, with
        ' NombreEstudio NULL.
        Dim sentencia As String = "      " & _
                                   " SELECT DISTINCT ES.NombreEstudio,H.idEstudio,H.idHallazgo,H.detalleHallazgo, " & _
                                   "       R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,idFuncionario" & _
                                   "       FROM RecomendacionesHallazgosAuditoria R " & _
                                   "        INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                   "      INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                   "              AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                   "              AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "         LEFT JOIN EjecucionSeguimiento E" & _
                                   "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "       LEFT JOIN Estudio ES ON H.idEstudio=ES.idEstudio" & _
                                   "      WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN " & _
                                   " 			( " & _
                                   " 			SELECT idPlanResponsablesSeguimiento" & _
                                   " 			FROM EjecucionSeguimiento" & _
                                   " 			WHERE EstadoAtencion in (1,5)" & _
                                   " 			) " & _
                                   "       AND idFuncionario=@idFuncionario "

        Dim ds As New DataSet
        ' Four slots; @idFuncionario selects the plan's functionary.
        Dim listaParam(3) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idFuncionario", idFuncionario)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Lists the distinct auditors, with full name and Usuario email, assigned to any due and
    ''' unattended plan of the given types. It takes no company argument and applies no company,
    ''' letter or window filter.
    ''' </summary>
    Public Function consultarDatosAuditoresAsignadosResponsablesImplantar(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As Date)

        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The auditor comes from PlanResponsablesSeguimiento.idAuditor, INNER joined to Usuario,
        ' so plans without an auditor, or whose auditor has no Usuario row, are skipped. The
        ' priority join still requires each recommendation to have a priority row.
        Dim sentencia As String = "  " & _
                                    "     SELECT DISTINCT P.idAuditor,Usuario.NombreUsuario+' '+Usuario.apellidoUsuario as Auditor,Usuario.email" & _
                                    "       FROM RecomendacionesHallazgosAuditoria R" & _
                                    "       INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                    "       INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                    "              AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                    "              AND TipoSeguimiento=@TipoSeguimiento" & _
                                    "       INNER JOIN Usuario ON Usuario.idUsuario=P.idAuditor" & _
                                    "       INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "               ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "       LEFT JOIN EjecucionSeguimiento E" & _
                                    "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                    "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                    " AND P.idPlanResponsableSeguimiento NOT IN " & _
                                    " 			( " & _
                                    " 			SELECT idPlanResponsablesSeguimiento " & _
                                    " 			FROM EjecucionSeguimiento " & _
                                    " 			WHERE EstadoAtencion in (1,5) " & _
                                    " 			) "


        Dim ds As New DataSet
        ' Three slots, indexes 0 to 2.
        Dim listaParam(2) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    Public Function consultarDatosAuditoresAsignadosResponsablesImplantarFiltrado(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As Date, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)

        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' This subquery has no Funcionario join, so a study qualifies without needing a
        ' functionary on its plans, unlike in the functionary version. The company condition is
        ' checked inside the subquery as ES.idempresa, since the outer query does not join
        ' Estudio.
        Dim sentencia As String = "  " & _
                                    "     SELECT DISTINCT P.idAuditor,Usuario.NombreUsuario+' '+Usuario.apellidoUsuario as Auditor,Usuario.email" & _
                                    "       FROM RecomendacionesHallazgosAuditoria R" & _
                                    "       INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                    "       INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                    "              AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                    "              AND TipoSeguimiento=@TipoSeguimiento" & _
                                    "       INNER JOIN Usuario ON Usuario.idUsuario=P.idAuditor" & _
                                    "       INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "               ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "       LEFT JOIN EjecucionSeguimiento E" & _
                                    "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                    "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                    " AND P.idPlanResponsableSeguimiento NOT IN " & _
                                    " 			( " & _
                                    " 			SELECT idPlanResponsablesSeguimiento " & _
                                    " 			FROM EjecucionSeguimiento " & _
                                    " 			WHERE EstadoAtencion in (1,5) " & _
                                    " 			) " & _
                                    " AND P.idEstudio in (" & _
                                    "        SELECT DISTINCT P.idEstudio" & _
                                    "        FROM RecomendacionesHallazgosAuditoria R " & _
                                    "         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                    "         INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion " & _
                                    "                  AND TipoResponsabilidad=@TipoResponsabilidad " & _
                                    "               AND TipoSeguimiento=@TipoSeguimiento" & _
                                    "         INNER JOIN Estudio ES ON ES.idEstudio=P.idEstudio" & _
                                    "        INNER JOIN TipoEstudio TE ON ES.idTipoEstudio = TE.idTipoEstudio " & _
                                    "         INNER JOIN TipoAuditoria TA ON  TE.idTipoEstudio = TA.idTipoEstudio " & _
                                    "         INNER JOIN cartadeentrega CE ON CE.idEstudio= ES.idEstudio" & _
                                    "                                    AND CE.idMenu=@idEtapa" & _
                                    "                                    AND CE.NivelInforme=@Nivelinforme" & _
                                    "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "         LEFT JOIN EjecucionSeguimiento E" & _
                                    "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                    "          WHERE P.fechaCompromiso<= @FechaEnvio AND ES.idempresa=@idEmpresa  " & _
                                    " AND P.idPlanResponsableSeguimiento NOT IN  " & _
                                    " 			( " & _
                                    " 			SELECT idPlanResponsablesSeguimiento " & _
                                    " 			FROM EjecucionSeguimiento " & _
                                    " 			WHERE EstadoAtencion in (1,5) " & _
                                    " 			) " & _
                                    "		AND ( ES.fechaCreacion >= ( " & _
                                    "		SELECT FechaInicial " & _
                                    "		FROM RangosFechaEnviorecordatorios " & _
                                    "		WHERE idEmpresa=ES.idEmpresa " & _
                                    "		) " & _
                                    "		AND ES.fechaCreacion <= ( " & _
                                    "		SELECT FechaFinal " & _
                                    "		FROM RangosFechaEnviorecordatorios " & _
                                    "		WHERE idEmpresa=ES.idEmpresa " & _
                                    "		))" & _
                                    " ) "


        Dim ds As New DataSet
        ' Six slots, in the same order as the other filtered queries.
        Dim listaParam(5) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idEtapa", idEtapa)
        listaParam(4) = New CmdParameter("@NivelInforme", NivelInforme)
        listaParam(5) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Report form of the filtered auditor query. It returns one row per study, recommendation,
    ''' commitment and auditor profile, with priority text, the auditor's email and profile name.
    ''' </summary>
    Public Function ReporteDatosAuditoresAsignadosResponsablesImplantarFiltrado(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As Date, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)

        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' UsuarioEstudio is joined on the user alone, not on the study's company, so an auditor
        ' with several UsuarioEstudio rows appears once per profile for every recommendation. The
        ' INNER join to DescripcionModificada after the LEFT joins drops auditors with no profile
        ' description. The outer Estudio join supplies NombreEstudio, while the company and window
        ' checks come from the IN subquery.
        Dim sentencia As String = "  " & _
                                    "     SELECT DISTINCT P.idEstudio,ES.NombreEstudio, R.idRecomendacion,R.Descripcion, PRIO.descripcion as descripcionprioridad ," & _
                                    "  P.FechaCompromiso," & _
                                    "       P.idAuditor,Usuario.NombreUsuario+' '+Usuario.apellidoUsuario as Auditor,Usuario.email ,DescripcionModificada.texto AS nombrePerfil, UsuarioEstudio.idPerfil" & _
                                    "       FROM RecomendacionesHallazgosAuditoria R" & _
                                    "       INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                    "       INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                    "              AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                    "              AND TipoSeguimiento=@TipoSeguimiento" & _
                                    "       INNER JOIN Estudio ES ON P.idEstudio=ES.idEstudio " & _
                                    "        INNER JOIN Usuario ON Usuario.idUsuario=P.idAuditor " & _
                                    "        LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario   " & _
                                    "        LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa   " & _
                                    "        LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil    " & _
                                    "         INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil " & _
                                    "       INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "               ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "       LEFT JOIN EjecucionSeguimiento E" & _
                                    "               ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                    "       WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                    " AND P.idPlanResponsableSeguimiento NOT IN " & _
                                    " 			( " & _
                                    " 			SELECT idPlanResponsablesSeguimiento " & _
                                    " 			FROM EjecucionSeguimiento " & _
                                    " 			WHERE EstadoAtencion in (1,5) " & _
                                    " 			) " & _
                                    " AND P.idEstudio in (" & _
                                    "        SELECT DISTINCT P.idEstudio" & _
                                    "        FROM RecomendacionesHallazgosAuditoria R " & _
                                    "         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo " & _
                                    "         INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion " & _
                                    "                  AND TipoResponsabilidad=@TipoResponsabilidad " & _
                                    "               AND TipoSeguimiento=@TipoSeguimiento" & _
                                    "         INNER JOIN Estudio ES ON ES.idEstudio=P.idEstudio" & _
                                    "        INNER JOIN TipoEstudio TE ON ES.idTipoEstudio = TE.idTipoEstudio " & _
                                    "         INNER JOIN TipoAuditoria TA ON  TE.idTipoEstudio = TA.idTipoEstudio " & _
                                    "         INNER JOIN cartadeentrega CE ON CE.idEstudio= ES.idEstudio" & _
                                    "                                    AND CE.idMenu=@idEtapa" & _
                                    "                                    AND CE.NivelInforme=@Nivelinforme" & _
                                    "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                    "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                    "         LEFT JOIN EjecucionSeguimiento E" & _
                                    "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                    "          WHERE P.fechaCompromiso<= @FechaEnvio  AND ES.idEmpresa=@idEmpresa AND P.idPlanResponsableSeguimiento NOT IN  " & _
                                    " 			( " & _
                                    " 			SELECT idPlanResponsablesSeguimiento " & _
                                    " 			FROM EjecucionSeguimiento " & _
                                    " 			WHERE EstadoAtencion in (1,5) " & _
                                    " 			) " & _
                                    "		AND ( ES.fechaCreacion >= ( " & _
                                    "		SELECT FechaInicial " & _
                                    "		FROM RangosFechaEnviorecordatorios " & _
                                    "		WHERE idEmpresa=ES.idEmpresa " & _
                                    "		) " & _
                                    "		AND ES.fechaCreacion <= ( " & _
                                    "		SELECT FechaFinal " & _
                                    "		FROM RangosFechaEnviorecordatorios " & _
                                    "		WHERE idEmpresa=ES.idEmpresa " & _
                                    "		) )  " & _
                                    " ) "

        Dim ds As New DataSet
        ' Six slots, matching the other filtered queries.
        Dim listaParam(5) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idEtapa", idEtapa)
        listaParam(4) = New CmdParameter("@NivelInforme", NivelInforme)
        listaParam(5) = New CmdParameter("@idEmpresa", idEmpresa)

        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function

    ''' <summary>
    ''' Lists, for one auditor, every due and unattended recommendation of the given types, with
    ''' finding, priority text, commitment date and study name.
    ''' </summary>
    Public Function consultarRecomendacionesaAuditoresAsignados(ByVal TipoSeguimiento As String,
                                                                ByVal TipoResponsabilidad As String,
                                                                ByVal FechaEnvio As Date,
                                                                ByVal idAuditor As Integer)
        Dim oDataBase As IDataBase
        oDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Like the functionary version, it applies no company, delivery-letter or window filter.
        ' Estudio is LEFT joined through the finding, so NombreEstudio can be NULL.
        Dim sentencia As String = "      " & _
                                   " SELECT DISTINCT ES.NombreEstudio,H.idEstudio,H.idHallazgo,H.detalleHallazgo, " & _
                                   "       R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idAuditor" & _
                                   "       FROM RecomendacionesHallazgosAuditoria R " & _
                                   "        INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo" & _
                                   "      INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion" & _
                                   "              AND TipoResponsabilidad=@TipoResponsabilidad" & _
                                   "              AND TipoSeguimiento=@TipoSeguimiento" & _
                                   "         INNER JOIN PrioridadRecomendacionesHallazgos  PRIO" & _
                                   "                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion" & _
                                   "         LEFT JOIN EjecucionSeguimiento E" & _
                                   "                 ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento" & _
                                   "       LEFT JOIN Estudio ES ON H.idEstudio=ES.idEstudio" & _
                                   "      WHERE P.fechaCompromiso<= @FechaEnvio  " & _
                                   " AND P.idPlanResponsableSeguimiento NOT IN " & _
                                   " 			( " & _
                                   " 			SELECT idPlanResponsablesSeguimiento" & _
                                   " 			FROM EjecucionSeguimiento" & _
                                   " 			WHERE EstadoAtencion in (1,5)" & _
                                   " 			) " & _
                                   "       AND P.idAuditor=@idAuditor "

        Dim ds As New DataSet
        ' Four slots; @idAuditor selects the plan's auditor.
        Dim listaParam(3) As CmdParameter
        listaParam(0) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        listaParam(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        listaParam(2) = New CmdParameter("@FechaEnvio", New Date(Year(FechaEnvio), Month(FechaEnvio), Day(FechaEnvio)))
        listaParam(3) = New CmdParameter("@idAuditor", idAuditor)

        ' No Try surrounds this call, so errors from the query reach the caller.
        oDataBase.ExecuteQuery(ds, sentencia, CommandType.Text, listaParam)

        Return ds
    End Function
End Class
End Namespace
