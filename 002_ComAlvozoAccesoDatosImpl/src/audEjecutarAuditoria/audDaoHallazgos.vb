' Reads and writes audit findings in the HallazgosAuditoria table and the lookup and threat-link
' tables around them. Each public method gets its own database service from LocalizadorAccesoDatos
' and runs one parameterized SQL text. Queries fill and return a new DataSet. Writes return the
' affected-row count from ExecuteNonQuery, or -1 when an exception is caught, and close the
' service in Finally. Optional string arguments share one rule: an empty string means no filter,
' either by leaving a clause out of the SQL or by binding DBNull so ISNULL(@p, column) compares
' the column with itself. Estado is 'P' on insert, 'E' after
' GuardarAnalisisdeHallazgoControlInterno and 'T' after GuardarRevisiondeHallazgoControlInterno,
' and the Respondido columns depend on idImpacto, which only the analysis save sets here.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.ModPlaneacion
Namespace audEjecutarAuditoria

    ''' <summary>
    ''' The class has no fields, so every call depends only on its arguments and on the database
    ''' service it fetches; nothing carries over from one call to the next.
    ''' </summary>
    Public Class audDaoHallazgos

        ''' <summary>
        ''' Lists the study's findings for one stage, with a Respondido flag taken from follow-up
        ''' responsibilities. The base table is RecomendacionesHallazgosAuditoria, and it is
        ''' inner-joined to the priority table and to the findings. As a result, only findings that
        ''' have at least one recommendation with a known priority appear.
        ''' </summary>
        Public Function ConsultarHallazgosyEstadoPlaneacionSeguimiento(ByVal IdEtapa As String, ByVal idEstudio As Integer, Optional ByVal idEscenario As String = "", Optional ByVal idSitioSeleccionado As String = "") As System.Data.DataSet
            Dim db As IDataBase
            ' Each method asks the locator for the database service on its own, and no connection
            ' is held by this class between calls.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            ' The inner query gives one row per recommendation. COUNT over the LEFT JOIN counts
            ' only matched responsibility rows, so a recommendation with none counts 0 and gets
            ' 'False'. The outer MIN over strings works because 'False' sorts before 'True'. For
            ' example, a finding whose two recommendations are 'True' and 'False' gets 'False',
            ' and only when all are 'True' does it show 'True'.
            sqlString = "  SELECT  idHallazgo,descripcionHallazgo,idAmenaza, min(Respondido) as respondido " & _
                       " FROM (  " & _
                       " 		SELECT DISTINCT R.idHallazgo,H.descripcionHallazgo,H.idAmenaza, " & _
                       " 		CASE WHEN COUNT( P.TipoResponsabilidad) = 2 THEN 'True' ELSE 'False' END AS Respondido " & _
                       " 		FROM RecomendacionesHallazgosAuditoria R " & _
                       " 		INNER JOIN PrioridadRecomendacionesHallazgos  PR  " & _
                       " 			   ON R.idPrioridad= PR.idPrioridadRecomendacion  " & _
                       "         INNER JOIN HallazgosAuditoria H ON R.idHallazgo= H.idHallazgo  " & _
                       " 	           AND H.idEstudio= @idEstudio  " & _
                       " 	           AND H.idMenu = @idEtapa  "

            ' These conditions are appended while the text is still inside the ON clause of the
            ' HallazgosAuditoria inner join, before the LEFT JOIN text below. Moving this block
            ' after the LEFT JOIN would place them in that join's ON clause, where they would no
            ' longer remove findings.
            If Not idEscenario = "" Then
                ' The clause is only added when a value was given, so @idEscenario is never NULL
                ' at this point and the ISNULL fallback does not come into play.
                sqlString &= "                AND H.idEscenario=ISNULL(@idEscenario,H.idEscenario)  "
            End If

            If Not idSitioSeleccionado = "" Then
                sqlString &= "                AND H.idSitioSeleccionado=ISNULL(@idSitioSeleccionado,H.idSitioSeleccionado)   "
            End If

            ' Grouping by R.idRecomendacion keeps one row per recommendation, so each COUNT sees
            ' only that recommendation's RI and AA rows. The outer GROUP BY then folds those rows
            ' into one per finding.
            sqlString &= "  		LEFT JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion = R.idRecomendacion " & _
                       " 			  AND (P.TipoResponsabilidad='RI' OR P.TipoResponsabilidad='AA') " & _
                       " 		GROUP BY  R.idRecomendacion, R.idHallazgo,H.descripcionHallazgo,H.idAmenaza, R.descripcion, detalle, idPrioridad  " & _
                       " 		 ,PR.descripcion   ) AS ResultadosDetallados " & _
                       " GROUP BY idHallazgo,descripcionHallazgo,idAmenaza "

            Dim data As New DataSet
            ' All four parameters are bound on every call, even when the matching clause was left
            ' out of the SQL. An empty optional value is bound as DBNull rather than as an empty
            ' string.
            Dim Params(3) As CmdParameter
            Params(0) = New CmdParameter("@idEtapa", IdEtapa)
            Params(1) = New CmdParameter("@idEstudio", idEstudio)
            If idEscenario = "" Then
                Params(2) = New CmdParameter("@idEscenario", DBNull.Value)
            Else
                Params(2) = New CmdParameter("@idEscenario", idEscenario)
            End If
            If idSitioSeleccionado = "" Then
                Params(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
            Else
                Params(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            End If

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data

        End Function

        ''' <summary>
        ''' Copies into each finding of this study and stage the idEstudioAmenaza of the
        ''' EstudioAmenaza row with the same idAmenaza in the same study. Because the WHERE clause
        ''' tests ea.idEstudio, findings with no such row are left unchanged despite the LEFT JOIN.
        ''' </summary>
        Public Function ActualizarEstudioAmenaza(ByVal idEstudio As Integer, ByVal idEtapa As String) As Integer
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = "  update h  set h.idEstudioAmenaza=ea.idEstudioAmenaza " & _
                       " from HallazgosAuditoria h " & _
                       " left join EstudioAmenaza ea on ea.idAmenaza=h.idAmenaza " & _
                       " where h.idEstudio = @idEstudio " & _
                       " and ea.idEstudio = @idEstudio " & _
                       " and h.idMenu = @idEtapa "

            Try
                Dim Params(1) As CmdParameter
                Params(0) = New CmdParameter("@idEstudio", idEstudio)
                Params(1) = New CmdParameter("@idEtapa", idEtapa)

                ' The count of updated findings goes back to the caller. The -1 from the Catch
                ' lets a caller tell a failure from zero rows updated, and Finally closes the
                ' service on both paths.
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try

        End Function

        ''' <summary>
        ''' Uses the same pattern as ActualizarEstudioAmenaza, matching idEscenario against
        ''' EstudioEscenario of the study and writing idEstudioEscenario. Findings whose scenario
        ''' has no EstudioEscenario row in this study keep their current value.
        ''' </summary>
        Public Function ActualizarEstudioEscenario(ByVal idEstudio As Integer, ByVal idEtapa As String) As Integer
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = "  update h  set h.idEstudioEscenario=ee.idEstudioEscenario " & _
                       " from HallazgosAuditoria h " & _
                       " left join EstudioEscenario ee on ee.idEscenario=h.idEscenario " & _
                       " where h.idEstudio = @idEstudio " & _
                       " and ee.idEstudio = @idEstudio " & _
                       " and h.idMenu = @idEtapa "

            Try
                Dim Params(1) As CmdParameter
                Params(0) = New CmdParameter("@idEstudio", idEstudio)
                Params(1) = New CmdParameter("@idEtapa", idEtapa)

                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try

        End Function

        ''' <summary>
        ''' Returns every column of the study's findings for the stage. An empty first table means
        ''' no finding exists yet for that study and stage.
        ''' </summary>
        Public Function ConsultarExistenciadeHallazgos(ByVal idEstudio As Integer, ByVal idEtapa As String) As System.Data.DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT *  FROM HallazgosAuditoria " & _
                        " WHERE idEstudio= @idEstudio " & _
                        " AND idMenu = @idEtapa "

            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", idEstudio)
            Params(1) = New CmdParameter("@idEtapa", idEtapa)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function

        ''' <summary>
        ''' Lists the findings of one selected site and stage, joined to EstudioAmenaza to pick up
        ''' idAmenaza. The INNER JOIN drops findings whose idEstudioAmenaza is NULL or points to no
        ''' EstudioAmenaza row. Respondido becomes 'True' once
        ''' GuardarAnalisisdeHallazgoControlInterno has stored an idImpacto.
        ''' </summary>
        Public Function ConsultarHallazgosporSitioyAmenaza(ByVal idSitioSeleccionado As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idEstudioAmenaza As String = "") As System.Data.DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT idHallazgo, EstudioAmenaza.idAmenaza, idEscenario, HallazgosAuditoria.idEstudio, descripcionHallazgo, " & _
                         " causas, idImpacto, DescripcionImpacto, idEstandarComparacion, descripcionEstandarComparacion, " & _
                         " idAuditor, fechaElaboracion, idSupervisor, fechaRevision, Estado, TipoHallazgo,  " & _
                         " idSitioSeleccionado, idMenu, idEstudioEscenario, HallazgosAuditoria.idEstudioAmenaza, " & _
                         " case when idImpacto is null then 'False' else 'True' end as Respondido " & _
                         " FROM HallazgosAuditoria  INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudioAmenaza=HallazgosAuditoria.idEstudioAmenaza WHERE  HallazgosAuditoria.idMenu = @idEtapa " & _
                         " AND HallazgosAuditoria.idEstudio=@idEstudio " & _
                         " AND HallazgosAuditoria.idSitioSeleccionado= @idSitioSeleccionado " & _
                         " AND HallazgosAuditoria.idEstudioAmenaza= isnull(@idEstudioAmenaza,HallazgosAuditoria.idEstudioAmenaza) " & _
                         " "
            Dim data As New DataSet
            Dim Params(3) As CmdParameter
            Params(0) = New CmdParameter("@idEtapa", idEtapa)
            Params(1) = New CmdParameter("@idEstudio", idEstudio)
            Params(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            ' An empty idEstudioAmenaza binds DBNull, so ISNULL makes the last condition compare
            ' the column with itself and all of the site's findings are returned. A value such as
            ' "12" narrows the result to that study-threat.
            If idEstudioAmenaza = "" Then
                Params(3) = New CmdParameter("@idEstudioAmenaza", DBNull.Value)
            Else
                Params(3) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            End If

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function

        'borrar hallazgo respecto a amenaza
        Public Function EliminarHallazgoPruebas(ByVal idSitioSeleccionado As Integer, ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            ' Deletes by the same four columns that GuardarHallazgoPruebas uses as its key (stage,
            ' study, selected site and study-threat), so it removes the row that method created.
            ' The result is 0 when nothing matched and -1 on an exception.
            sqlString = " DELETE FROM HallazgosAuditoria " & _
                        " WHERE  idMenu = @idEtapa " & _
                        " AND idEstudio=@idEstudio " & _
                        " AND idSitioSeleccionado= @idSitioSeleccionado " & _
                        " AND idEstudioAmenaza= @idEstudioAmenaza"

            Try

                Dim Params(3) As CmdParameter
                Params(0) = New CmdParameter("@idEtapa", idEtapa)
                Params(1) = New CmdParameter("@idEstudio", idEstudio)
                Params(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
                Params(3) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Performs an upsert of a site-level finding keyed by stage, study, selected site and
        ''' study-threat. A new row starts with Estado 'P' and the given TipoHallazgo. An existing
        ''' row only receives a new description and causas, so its TipoHallazgo and Estado stay as
        ''' they were.
        ''' </summary>
        Public Function GuardarHallazgoPruebas(ByVal idEstudioamenaza As Integer, ByVal IdEstudio As Integer, ByVal idSitioSeleccionado As Integer, ByVal descripcionHallazgo As String, ByVal TipoHallazgo As String, ByVal idEtapa As String, ByVal causas As String, ByVal idAuditor As Integer) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            ' The existence test and the write run as one batch and use an identical four-column
            ' WHERE. Changing the key in one place without the others could insert a second row
            ' for the same key or update nothing.
            sqlString = " IF NOT EXISTS ( " & _
                         " SELECT TOP 1 1 " & _
                         " FROM HallazgosAuditoria " & _
                         " WHERE  idMenu = @idEtapa " & _
                         " AND idEstudio=@idEstudio " & _
                         " AND idSitioSeleccionado= @idSitioSeleccionado " & _
                         " AND idEstudioAmenaza= @idEstudioAmenaza" & _
                         " ) " & _
                        " INSERT INTO hallazgosAuditoria (idEstudioAmenaza,idEstudio,idSitioSeleccionado,descripcionHallazgo,TipoHallazgo,Estado,idMenu,causas) " & _
                        " VALUES (@idEstudioAmenaza,@idEstudio,@idSitioSeleccionado,@descripcionHallazgo,@TipoHallazgo,'P',@idEtapa,@causas) " & _
                        " ELSE " & _
                        " UPDATE hallazgosAuditoria " & _
                        " SET descripcionHallazgo = @descripcionHallazgo " & _
                        " ,causas=@causas " & _
                        " WHERE  idMenu = @idEtapa " & _
                        " AND idEstudio=@idEstudio " & _
                        " AND idSitioSeleccionado= @idSitioSeleccionado " & _
                        " AND idEstudioAmenaza= @idEstudioAmenaza"

            Try

                Dim Params(7) As CmdParameter
                Params(0) = New CmdParameter("@idEstudioAmenaza ", idEstudioamenaza)
                Params(1) = New CmdParameter("@idEstudio", IdEstudio)
                Params(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
                Params(3) = New CmdParameter("@descripcionHallazgo", descripcionHallazgo)
                Params(4) = New CmdParameter("@TipoHallazgo", TipoHallazgo)
                Params(5) = New CmdParameter("@idEtapa", idEtapa)
                Params(6) = New CmdParameter("@causas", causas)
                Params(7) = New CmdParameter("@idAuditor", idAuditor)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function


        ''' <summary>
        ''' Records the supervisor's review of one finding, located by idHallazgo alone, and moves
        ''' its Estado to 'T' whatever it was before.
        ''' </summary>
        Public Function GuardarRevisiondeHallazgoControlInterno(ByVal idSupervisor As Integer, ByVal fecharevision As Date, ByVal idHallazgo As Integer) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = "  UPDATE HallazgosAuditoria " & _
                        " SET  " & _
                        " idSupervisor= @idSupervisor, " & _
                        " fechaRevision= @fechaRevision, " & _
                        " estado = 'T' " & _
                        " WHERE idHallazgo= @idHallazgo"

            Try

                Dim Params(2) As CmdParameter
                Params(0) = New CmdParameter("@idSupervisor", idSupervisor)
                ' Rebuilding the Date from its year, month and day drops the time part. For
                ' example, a value taken at 15:30 is stored as midnight of the same day.
                Params(1) = New CmdParameter("@fecharevision", New Date(Year(fecharevision), Month(fecharevision), Microsoft.VisualBasic.DateAndTime.Day(fecharevision)))
                Params(2) = New CmdParameter("@idHallazgo", idHallazgo)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Stores the analysis of one finding by idHallazgo and sets Estado to 'E'. Writing
        ''' idImpacto here is what turns the Respondido columns of the query methods to 'True'.
        ''' </summary>
        Public Function GuardarAnalisisdeHallazgoControlInterno(ByVal causas As String, _
                                                                ByVal idImpacto As Integer, _
                                                                ByVal DescripcionImpacto As String, _
                                                                ByVal idEstandarComparacion As String, _
                                                                ByVal descripcionEstandarComparacion As String, _
                                                                ByVal idAuditor As String, _
                                                                ByVal FechaElaboracion As Date, _
                                                                ByVal idHallazgo As Integer, ByVal detalleHallazgo As String) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = "  UPDATE HallazgosAuditoria " & _
                        " SET causas= @Causas, " & _
                        " idImpacto= @idImpacto, " & _
                        " DescripcionImpacto= @DescripcionImpacto, " & _
                        " idEstandarComparacion= @idEstandarComparacion, " & _
                        " descripcionEstandarComparacion= @descripcionEstandarComparacion, " & _
                        " idAuditor= @idAuditor , " & _
                        " fechaElaboracion = @FechaElaboracion, " & _
                        " detalleHallazgo=@detallehallazgo, " & _
                        " estado = 'E' " & _
                        " WHERE idHallazgo= @idHallazgo"

            Try

                ' An empty idEstandarComparacion is bound as DBNull, so the column becomes NULL
                ' instead of an empty value. ConsultarDatosHallazgos later reads that NULL back as
                ' 0 through ISNULL.
                Dim Params(8) As CmdParameter
                Params(0) = New CmdParameter("@causas ", causas)
                Params(1) = New CmdParameter("@idImpacto", idImpacto)
                Params(2) = New CmdParameter("@DescripcionImpacto", DescripcionImpacto)
                If idEstandarComparacion = "" Then
                    Params(3) = New CmdParameter("@idEstandarComparacion", DBNull.Value)
                Else
                    Params(3) = New CmdParameter("@idEstandarComparacion", idEstandarComparacion)
                End If

                Params(4) = New CmdParameter("@descripcionEstandarComparacion", descripcionEstandarComparacion)
                Params(5) = New CmdParameter("@idAuditor", idAuditor)
                ' fechaElaboracion is cut to midnight the same way as the review date, so only the
                ' day is stored.
                Params(6) = New CmdParameter("@FechaElaboracion", New Date(Year(FechaElaboracion), Month(FechaElaboracion), Microsoft.VisualBasic.DateAndTime.Day(FechaElaboracion)))
                Params(7) = New CmdParameter("@idHallazgo", idHallazgo)
                Params(8) = New CmdParameter("@detalleHallazgo", detalleHallazgo)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns all recommendation priorities, or only the one matching a given id. The WHERE
        ''' clause is appended only when the id is non-empty.
        ''' </summary>
        Public Function ConsultarprioridadRecomendaciones(Optional ByVal idPrioridadRecomendacion As String = "") As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT idPrioridadRecomendacion, descripcion  FROM PrioridadRecomendacionesHallazgos "

            If Not idPrioridadRecomendacion = "" Then
                sqlString &= "WHERE idPrioridadRecomendacion=@idPrioridad "

            End If

            Dim data As New DataSet
            ' The parameter is bound on every call even when no WHERE clause refers to it, so an
            ' empty string simply returns the whole table.
            Dim Params(0) As CmdParameter
            Params(0) = New CmdParameter("@idPrioridad", idPrioridadRecomendacion)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function

        ''' <summary>
        ''' Follows the same optional-filter rule for comparison standards: "" returns every row,
        ''' and any other string filters by that id.
        ''' </summary>
        Public Function ConsultarEstandarComparacion(Optional ByVal idEstandarComparacion As String = "") As System.Data.DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT idEstandarComparacion,descripcion " & _
                      " FROM EstandaresComparacion "

            If Not idEstandarComparacion = "" Then
                sqlString &= " WHERE idEstandarComparacion=@idEstandarComparacion "
            End If


            Dim data As New DataSet
            Dim Params(0) As CmdParameter
            Params(0) = New CmdParameter("@idEstandarComparacion", idEstandarComparacion)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function

        ''' <summary>
        ''' Applies the same optional-filter rule to the impact priority list read from
        ''' prioridadimpacto.
        ''' </summary>
        Public Function ConsultarPrioridadCalificacionImpacto(Optional ByVal idprioridad As String = "") As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT idPrioridad, descripcion " & _
                    " FROM prioridadimpacto "

            If Not idprioridad = "" Then
                sqlString &= " WHERE idPrioridad=@idPrioridad "
            End If


            Dim data As New DataSet
            Dim Params(0) As CmdParameter
            Params(0) = New CmdParameter("@idPrioridad", idprioridad)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data

        End Function

        ''' <summary>
        ''' Lists the impacted assets linked to one threat of the study, going from EstudioAmenaza
        ''' to EstudioAmenazaActivo to ActivoImpactado. The comma joins with WHERE conditions act as
        ''' inner joins, so a threat with no linked assets yields no rows.
        ''' </summary>
        Public Function ConsultarActivosImpactadosporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT ea.idEstudio,eaa.idEstudioAmenaza,ai.idActivo,ai.descripcionActivo,ai.valoractivo ,ea.idAmenaza " & _
                       " FROM EstudioAmenaza ea,EstudioAmenazaActivo eaa, ActivoImpactado ai" & _
                       " WHERE ea.idEstudio = @idEstudio " & _
                       " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                       " AND ai.idActivo = eaa.idActivo " & _
                       " AND ea.idAmenaza=isnull(@idAmenaza,ea.idAmenaza) "


            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", IdEstudio)
            ' idAmenaza is an Integer bound as a value and never as DBNull, so the ISNULL fallback
            ' in the SQL does not apply and every call filters by that threat. The same holds for
            ' the other per-threat queries below.
            Params(1) = New CmdParameter("@idAmenaza", idAmenaza)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data


        End Function
        ''' <summary>
        ''' Same shape as the asset query, for organizational areas, going through
        ''' EstudioAmenazaArea, EstudioArea and AreaOrganizacional. An area appears only if it is
        ''' attached to the study through EstudioArea and linked to the threat.
        ''' </summary>
        Public Function ConsultarAreasporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT ea.idEstudio,eaa.idEstudioAmenaza,ao.idArea,ao.nombreArea,ea.idAmenaza " & _
                      " FROM EstudioAmenaza ea,EstudioAmenazaArea eaa, EstudioArea ear, AreaOrganizacional ao " & _
                      " WHERE ea.idEstudio = @idEstudio " & _
                      " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                      " AND ear.idEstudioArea = eaa.idEstudioArea " & _
                      " AND ao.idArea = ear.idArea " & _
                      " AND ea.idAmenaza=isnull(@idAmenaza,ea.idAmenaza) "


            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", IdEstudio)
            Params(1) = New CmdParameter("@idAmenaza", idAmenaza)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data

        End Function
        ''' <summary>
        ''' Lists the generating agents linked to the study's threat through EstudioAmenazaAgente,
        ''' with the same inner-join and threat-filter behaviour as the asset query.
        ''' </summary>
        Public Function ConsultarAgentesGeneradoresporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT ea.idEstudio,eaa.idEstudioAmenaza,ag.idAgente,ag.nombreAgente,ea.idAmenaza " & _
                      " FROM EstudioAmenaza ea,EstudioAmenazaAgente eaa, AgenteGenerador ag " & _
                      " WHERE ea.idEstudio = @idEstudio " & _
                      " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                      " AND ag.idAgente = eaa.idAgente " & _
                      " AND  ea.idAmenaza=isnull(@idAmenaza,ea.idAmenaza) "


            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", IdEstudio)
            Params(1) = New CmdParameter("@idAmenaza", idAmenaza)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data

        End Function
        ''' <summary>
        ''' Lists the vulnerabilities linked to the study's threat through
        ''' EstudioAmenazaVulnerabilidad. A threat with no linked vulnerability gives an empty
        ''' table.
        ''' </summary>
        Public Function ConsultarVulnerabilidadesporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT ea.idEstudio,eav.idEstudioAmenaza,v.idVulnerabilidad,v.descripcionVulnerabilidad, ea.idAmenaza " & _
                      " FROM EstudioAmenaza ea,EstudioAmenazaVulnerabilidad eav, Vulnerabilidad v " & _
                      " WHERE ea.idEstudio = @idEstudio " & _
                      " AND eav.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                      " AND eav.idVulnerabilidad = v.idVulnerabilidad " & _
                      " AND  ea.idAmenaza=isnull(@idAmenaza,ea.idAmenaza)"

            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", IdEstudio)
            Params(1) = New CmdParameter("@idAmenaza", idAmenaza)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function
        ''' <summary>
        ''' Scenarios pass through EstudioAmenazaEscenario and then EstudioEscenario before reaching
        ''' Escenario, so a scenario needs both links within this study to appear. The result
        ''' carries both the description and the detail of each scenario.
        ''' </summary>
        Public Function ConsultarEscenariosporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " 	SELECT ea.idEstudio,eae.idEstudioAmenaza,ee.idEscenario,e.descripcionEscenario, e.detalleEscenario , ea.idAmenaza " & _
                      " FROM EstudioAmenaza ea,EstudioAmenazaEscenario eae, EstudioEscenario ee, Escenario e " & _
                      " WHERE ea.idEstudio = @idEstudio " & _
                      " AND eae.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                      " AND ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                      " AND e.idEscenario = ee.idEscenario " & _
                      " AND  ea.idAmenaza=isnull(@idAmenaza,ea.idAmenaza) "

            Dim data As New DataSet
            Dim Params(1) As CmdParameter
            Params(0) = New CmdParameter("@idEstudio", IdEstudio)
            Params(1) = New CmdParameter("@idAmenaza", idAmenaza)

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data

        End Function

        ''' <summary>
        ''' This is the main finding query, returning one row per finding of the stage and study.
        ''' Several nullable columns are turned into 0 or '', and the result adds an empty
        ''' recomendaciones column, the site's idEstudioArea and the Respondido flag. Each optional
        ''' string acts as a switch or filter only when non-empty.
        ''' </summary>
        Public Function ConsultarDatosHallazgos(ByVal IdEtapa As String, ByVal IdEstudio As Integer, Optional ByVal idHallazgo As String = "", Optional ByVal InformeEjecutivo As String = "", Optional ByVal idSitioSeleccionado As String = "", Optional ByVal idEstudioArea As String = "", Optional ByVal Reporte As String = "", Optional ByVal InformeDetallado As String = "") As System.Data.DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            ' The LEFT JOINs to SitioCheckList and Sitio keep findings that have no site, which
            ' then get idEstudioArea 0. DISTINCT collapses any rows that come out identical after
            ' the joins.
            sqlString = " SELECT DISTINCT idHallazgo, idAmenaza, HallazgosAuditoria.idSitioSeleccionado ,idEscenario, HallazgosAuditoria.idEstudio, descripcionHallazgo," & _
                       " causas, ISNULL(idImpacto,0) AS idImpacto,  " & _
                       " ISNULL(DescripcionImpacto,'') AS DescripcionImpacto, ISNULL(idEstandarComparacion,0) as idEstandarComparacion, " & _
                       " ISNULL(descripcionEstandarComparacion,'') as descripcionEstandarComparacion , ISNULL(idAuditor,0) as idAuditor, " & _
                       " fechaElaboracion, ISNULL(idSupervisor,0) as idSupervisor, fechaRevision, Estado, TipoHallazgo, " & _
                       " idMenu , '' as recomendaciones  ,isnull(Sitio.idEstudioArea,0) as idEstudioArea, " & _
                       " case when idImpacto is null then 'False' else 'True' end as Respondido   , detalleHallazgo " & _
                       " FROM HallazgosAuditoria " & _
                       " LEFT JOIN SitioCheckList on SitioCheckList.idSitioSeleccionado= HallazgosAuditoria.idSitioSeleccionado " & _
                       " LEFT JOIN Sitio on SitioCheckList.idSitio=Sitio.idSitio " & _
                       " WHERE  idMenu = @idEtapa and idHallazgo=isnull(@idHallazgo,idHallazgo) " & _
                       " and HallazgosAuditoria.idEstudio= @idEstudio  "

            ' When Reporte is non-empty, only findings that have at least one
            ' ValidacionHallazgoAuditoria row and at least one recommendation are kept.
            If Not Reporte = "" Then
                sqlString &= " 		AND idHallazgo in ( " _
                        & " 			SELECT idHallazgo  " _
                        & " 			FROM ValidacionHallazgoAuditoria  " _
                        & "         ) " _
                        & " 		AND idHallazgo in ( " _
                        & " 			SELECT idHallazgo  " _
                        & " 			FROM RecomendacionesHallazgosAuditoria " _
                        & " 		) "
            End If

            'Si es reporte ejecutivo mostrar solo los de impacto severo 
            If Not InformeEjecutivo = "" Then
                sqlString = sqlString & " and idImpacto in (1)  "
            End If
            'Si es reporte detallado mostrar todos
            If Not InformeDetallado = "" Then
                ' When both report switches are set, the two conditions are ANDed and only
                ' idImpacto 1 remains. A NULL idImpacto passes neither filter, so findings without
                ' an analysis drop out of both reports.
                sqlString = sqlString & " and idImpacto in (1,2,3)  "
            End If

            ' The site filter is a plain equality added only for a non-empty value. Otherwise
            ' @idSitioSeleccionado is still bound, as DBNull, and nothing in the SQL refers to it.
            If Not idSitioSeleccionado = "" Then
                sqlString &= " and HallazgosAuditoria.idSitioSeleccionado = @idSitioSeleccionado  "
            End If

            'Filtro para el reporte de auditoria del reporte de informe ejecutivo
            If Not idEstudioArea = "" Then
                ' The subquery collects the selected sites whose SitioCheckList and Sitio rows
                ' match this stage, study and study area. Since the clause is added only for a
                ' non-empty idEstudioArea, its ISNULL never falls back.
                sqlString = sqlString & " AND HallazgosAuditoria.idSitioSeleccionado in (" & _
                                         " 	SELECT idSitioSeleccionado" & _
                                         " 	FROM SitioCheckList" & _
                                         " 	INNER JOIN Sitio ON SitioCheckList.idsitio=Sitio.idSitio" & _
                                         " 	WHERE  idEtapa = @idEtapa" & _
                                         " 	AND idEstudio= @idEstudio" & _
                                         " 	AND idEstudioArea=isnull(@idEstudioArea,idEstudioArea)  ) "

            End If


            Dim data As New DataSet
            ' Five parameters are always bound. An empty idHallazgo goes as DBNull, so the base
            ' ISNULL condition matches every finding, while "7" would narrow the result to finding
            ' 7.
            Dim Params(4) As CmdParameter
            Params(0) = New CmdParameter("@idEtapa", IdEtapa)
            If Not idHallazgo = "" Then
                Params(1) = New CmdParameter("@idHallazgo", idHallazgo)
            Else
                Params(1) = New CmdParameter("@idHallazgo", DBNull.Value)
            End If

            Params(2) = New CmdParameter("@idEstudio", IdEstudio)
            If idSitioSeleccionado = "" Then
                Params(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
            Else
                Params(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            End If
            If idEstudioArea = "" Then
                Params(4) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                Params(4) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function


        ''' <summary>
        ''' Returns a lighter finding list for one stage and study, with Respondido taken from
        ''' idImpacto. An empty idEscenario binds DBNull, and ISNULL then compares idEscenario with
        ''' itself, which matches only rows whose scenario is not NULL.
        ''' </summary>
        Public Function ConsultarHallazgos(ByVal IdEtapa As String, ByVal idEstudio As Integer, Optional ByVal idEscenario As String = "") As System.Data.DataSet
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String

            sqlString = " SELECT idHallazgo, " & _
                      " descripcionHallazgo,idAmenaza, " & _
                      " case when idImpacto is null then 'False' else 'True' end as Respondido " & _
                      " FROM HallazgosAuditoria " & _
                      " WHERE  idMenu = @idEtapa and idEstudio=@idEstudio and idEscenario= isnull(@idEscenario , idEscenario)"

            Dim data As New DataSet
            Dim Params(2) As CmdParameter
            Params(0) = New CmdParameter("@idEtapa", IdEtapa)
            Params(1) = New CmdParameter("@idEstudio", idEstudio)
            If idEscenario = "" Then
                Params(2) = New CmdParameter("@idEscenario", DBNull.Value)
            Else
                Params(2) = New CmdParameter("@idEscenario", idEscenario)
            End If

            db.ExecuteQuery(data, sqlString, CommandType.Text, Params)
            Return data
        End Function

        ''' <summary>
        ''' Save is an upsert keyed by threat, scenario, study, finding type and stage. A new row starts
        ''' with Estado 'P' and stores the study-threat, study-scenario and study-threat-scenario
        ''' ids. An existing row changes only its description and auditor. The result is the
        ''' affected row count, or -1 on any exception.
        ''' </summary>
        Public Function GuardarHallazgoControlInterno(ByVal idamenaza As Integer, ByVal IdEstudio As Integer, ByVal idEscenario As Integer, ByVal descripcionHallazgo As String, ByVal TipoHallazgo As String, ByVal idEtapa As String, ByVal idEstudioAmenazaEscenario As Integer, ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer, ByVal idAuditor As Integer) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            ' The existence test and the UPDATE share the five-column key of threat, scenario,
            ' study, type and stage. This key differs from the one GuardarHallazgoPruebas uses,
            ' and EliminarHallazgoControlInterno deletes by the same five columns.
            sqlString = " IF NOT EXISTS ( " & _
                       " SELECT TOP 1 1 " & _
                       " FROM HallazgosAuditoria " & _
                       " WHERE idAmenaza = @idAmenaza " & _
                       " AND idEscenario= @idEscenario " & _
                       " AND idEstudio= @idEStudio " & _
                       " AND TipoHallazgo=@TipoHallazgo " & _
                       " AND idMenu= @idEtapa " & _
                       " ) " & _
                       " INSERT INTO hallazgosAuditoria (idAmenaza,idEstudio,idEscenario,descripcionHallazgo,TipoHallazgo,Estado,idMenu,idEstudioAmenazaEscenario,idEstudioAmenaza,idEstudioEscenario,idAuditor) " & _
                       " VALUES (@idAmenaza,@idEstudio,@idEscenario,@descripcionHallazgo,@TipoHallazgo,'P',@idEtapa,@idEstudioAmenazaEscenario,@idEstudioAmenaza,@idEstudioEscenario,@idAuditor) " & _
                       " ELSE " & _
                       " UPDATE hallazgosAuditoria " & _
                       " SET descripcionHallazgo = @descripcionHallazgo,idAuditor=@idAuditor " & _
                       " WHERE idAmenaza = @idAmenaza " & _
                       " AND idEscenario= @idEscenario " & _
                       " AND idEstudio= @idEStudio " & _
                       " AND TipoHallazgo=@TipoHallazgo " & _
                       " AND idMenu= @idEtapa "

            Try

                Dim Params(9) As CmdParameter
                Params(0) = New CmdParameter("@idAmenaza ", idamenaza)
                Params(1) = New CmdParameter("@idEstudio", IdEstudio)
                Params(2) = New CmdParameter("@idEscenario", idEscenario)
                Params(3) = New CmdParameter("@descripcionHallazgo", descripcionHallazgo)
                Params(4) = New CmdParameter("@TipoHallazgo", TipoHallazgo)
                Params(5) = New CmdParameter("@idEtapa", idEtapa)
                Params(6) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
                Params(7) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
                Params(8) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
                Params(9) = New CmdParameter("@idAuditor", idAuditor)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Deletes the finding identified by the same five columns that
        ''' GuardarHallazgoControlInterno uses as its key. The IF EXISTS guard runs the DELETE only
        ''' when a matching row is present. Failures return -1, and the service is closed in
        ''' Finally.
        ''' </summary>
        Public Function EliminarHallazgoControlInterno(ByVal idamenaza As Integer, ByVal IdEstudio As Integer, ByVal idEscenario As Integer, ByVal TipoHallazgo As String, ByVal idEtapa As String) As Integer

            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            sqlString = " IF  EXISTS ( " & _
                       " SELECT TOP 1 1 " & _
                       " FROM HallazgosAuditoria " & _
                       " WHERE idAmenaza = @idAmenaza " & _
                       " AND idEscenario= @idEscenario " & _
                       " AND idEstudio= @idEStudio " & _
                       " AND TipoHallazgo=@TipoHallazgo " & _
                       " AND idMenu= @idEtapa " & _
                       " ) " & _
                       " DELETE FROM HallazgosAuditoria " & _
                       " WHERE idAmenaza = @idAmenaza " & _
                       " AND idEscenario= @idEscenario " & _
                       " AND idEstudio= @idEStudio " & _
                       " AND TipoHallazgo=@TipoHallazgo " & _
                       " AND idMenu= @idEtapa "


            Try

                Dim Params(4) As CmdParameter
                Params(0) = New CmdParameter("@idAmenaza ", idamenaza)
                Params(1) = New CmdParameter("@idEstudio", IdEstudio)
                Params(2) = New CmdParameter("@idEscenario", idEscenario)
                Params(3) = New CmdParameter("@TipoHallazgo", TipoHallazgo)
                Params(4) = New CmdParameter("@idEtapa", idEtapa)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Removes findings whose idSitioSeleccionado no longer appears in SitioCheckList, limited
        ''' to two fixed idMenu codes but spanning every study. A finding with a NULL
        ''' idSitioSeleccionado is kept, because NULL NOT IN (...) is never true.
        ''' </summary>
        Public Function EliminarHallazgosdeSitiosqueyanoExisten(ByVal idEtapa As String) As Integer
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            sqlString = " DELETE FROM HallazgosAuditoria " & _
                        " WHERE idsitioSeleccionado NOT IN  " & _
                        " ( " & _
                        "   SELECT idSitioSeleccionado " & _
                        "   FROM SitioCheckList " & _
                        " ) " & _
                        " AND idMenu IN ('040406','040407') "


            Try

                Dim Params(0) As CmdParameter
                Params(0) = New CmdParameter("@idEtapa ", idEtapa)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function
        ''' <summary>
        ''' Removes the study's findings for the fixed idMenu '040405' whose scenario is no longer
        ''' attached to the study through EstudioEscenario with a matching Escenario row. For
        ''' example, if the study links scenarios 3 and 5, a finding pointing to 4 is deleted and
        ''' one pointing to 5 stays.
        ''' </summary>
        Public Function EliminarHallazgosdeEscenariosqueyanoExisten(ByVal idEstudio As Integer) As Integer
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlString As String
            sqlString = "   DELETE  FROM HallazgosAuditoria " & _
                        " WHERE idMenu='040405' " & _
                        " AND idEstudio= @idEstudio  " & _
                        " AND idEscenario NOT IN ( " & _
                        "   SELECT e.idEscenario " & _
                        "   FROM Escenario e,EstudioEscenario ee " & _
                        "    WHERE ee.idEstudio = @idEstudio " & _
                        "      AND ee.idEscenario=e.idEscenario " & _
                        "  ) "


            Try

                Dim Params(0) As CmdParameter
                Params(0) = New CmdParameter("@idEstudio ", idEstudio)
                Return db.ExecuteNonQuery(sqlString, CommandType.Text, Params)

            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

    End Class

End Namespace
