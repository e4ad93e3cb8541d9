' Reads and writes auditor opinions on internal control in the OpinionAuditorControlInterno table,
' running parameterized text SQL through the IDataBase service obtained from
' LocalizadorAccesoDatos. Three update methods fill a study's opinion rows with the matching
' study-category, study-scenario and study-area ids, joining through related tables. The query and
' the save method share one key: stage (idMenu), study and opinion type, plus category, dependency
' and scenario only when their id is nonzero, with zero ids bound as NULL. The write methods
' return ExecuteNonQuery's result, or -1 if execution throws, and close the database service in
' Finally.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoOpinionAuditorControlInterno
        ''' <summary>
        ''' Actualiza los registros de la tabla opinion control interno
        ''' con el valor de la tabla estudio categoria
        ''' </summary>
        Public Function ActualizarEstudioCategoriaEnlaTablaOpinion(idEstudio As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            ' Each method fetches its own database service, and the write methods close it in
            ' Finally, so no service instance is shared between calls.
            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' The opinion's idCategoria already holds the study-category id (VerSAPE saves the
            ' idEstudioCategoria of its list there); only the opinions of @idEstudio are copied.
            sql = "  UPDATE OpinionAuditorControlInterno  " + _
                    " SET idEstudioCategoria = idCategoria " + _
                    " WHERE idEstudio=@idEstudio "

            Try
                Dim arParams(0) As CmdParameter

                arParams(0) = New CmdParameter("@idEstudio", idEstudio)

                ' ExecuteNonQuery's result is passed back unchanged; any exception is swallowed
                ' and reported as -1 instead.
                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

        ''' <summary>
        ''' Actualiza los registros de la tabla opinion control interno
        ''' con el valor de la tabla estudioescenario
        ''' </summary>
        Public Function ActualizarEstudioEscenarioEnlaTablaOpinion(idEstudio As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' Links each opinion of the study to its study-scenario: the opinion's idEscenario is
            ' matched in EsCenario and then in Estudioescenario, restricted to the same study.
            ' Both joins are inner, so an opinion whose scenario has no Estudioescenario row for
            ' this study keeps its old idEstudioEscenario. Example: an opinion with idEscenario 7
            ' in study 3 gets the idEstudioEscenario of the Estudioescenario row with idEscenario
            ' 7 and idEstudio 3.
            sql = "  UPDATE OpinionAuditorControlInterno " + _
                  " SET idEstudioEscenario = ee.idEstudioEscenario " + _
                  " FROM OpinionAuditorControlInterno o " + _
                  " INNER JOIN EsCenario er on o.idEscenario=er.idEscenario " + _
                  " INNER JOIN Estudioescenario ee on er.idEscenario= ee.idEscenario " + _
                  "        AND ee.idEstudio=@idEstudio " + _
                  " WHERE o.idEstudio=@idEstudio "

            Try
                Dim arParams(0) As CmdParameter

                arParams(0) = New CmdParameter("@idEstudio", idEstudio)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

        ''' <summary>
        ''' Actualiza los registros de la tabla opinion control interno
        ''' con el valor de la tabla estudioarea
        ''' </summary>
        Public Function ActualizarEstudioAreaEnlaTablaOpinion(idEstudio As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' Same pattern for areas: the opinion's idDependencia is taken as an idArea of
            ' Areaorganizacional and matched with the study's Estudioarea row. Opinions without
            ' such a row are not updated.
            sql = "  UPDATE OpinionAuditorControlInterno " + _
                  " SET idEstudioArea = ea.idEstudioArea " + _
                  " FROM OpinionAuditorControlInterno o " + _
                  " INNER JOIN Areaorganizacional er on o.idDependencia=er.idArea " + _
                  " INNER JOIN Estudioarea ea on er.idArea= ea.idArea " + _
                  "        AND ea.idEstudio=@idEstudio " + _
                  " WHERE o.idEstudio=@idEstudio "

            Try
                Dim arParams(0) As CmdParameter

                arParams(0) = New CmdParameter("@idEstudio", idEstudio)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns the opinions of one stage, study and opinion type as a DataSet, narrowed by
        ''' category, dependency, scenario and recipient only when those arguments are set. A zero
        ''' id or an empty opinionpara means any value, because its clause is then never added to
        ''' the SQL.
        ''' </summary>
        Public Function ConsultaropinionControlInterno(IdEtapa As String, idEstudio As Integer, tipoOpinion As String, idEscenario As Integer, idCategoria As Integer, idDependencia As Integer, Optional opinionpara As String = "") As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " SELECT * " +
                    " FROM OpinionAuditorControlInterno " + _
                    " WHERE idMenu=@idEtapa " +
                    " and idEstudio=@idEstudio " +
                    " and TipoOpinion =@tipoOpinion "

            ' A clause is appended only for a nonzero id, and then its parameter is the id itself,
            ' so isnull just returns it. Example: idCategoria 4 adds idCategoria = 4, while
            ' idCategoria 0 leaves the column unfiltered.
            If idCategoria <> 0 Then
                sql = sql + " and  idCategoria = isnull(@idCategoria, idCategoria) "
            End If


            If idDependencia <> 0 Then
                sql = sql + " and idDependencia = isnull(@idDependencia, idDependencia)  "
            End If


            If idEscenario <> 0 Then
                sql = sql + " and idEscenario = isnull(@idEscenario, idEscenario) "
            End If

            If opinionpara <> "" Then
                sql = sql + " and opinionpara = isnull(@opinionpara, opinionpara) "
            End If

            ds = New DataSet

            ' All seven parameters are bound every time, including those whose clauses were not
            ' appended; the query text references only the ones it uses.
            ReDim arParams(6)

            'Declaracion de parametros
            arParams(0) = New CmdParameter("@IdEtapa", IdEtapa)
            arParams(1) = New CmdParameter("@idEstudio", idEstudio)
            arParams(2) = New CmdParameter("@tipoOpinion", tipoOpinion)

            If idEscenario = 0 Then
                arParams(3) = New CmdParameter("@idEscenario", System.DBNull.Value)
            Else
                arParams(3) = New CmdParameter("@idEscenario", idEscenario)
            End If

            If idCategoria = 0 Then
                arParams(4) = New CmdParameter("@idCategoria", System.DBNull.Value)
            Else
                arParams(4) = New CmdParameter("@idCategoria", idCategoria)
            End If

            If idDependencia = 0 Then
                arParams(5) = New CmdParameter("@idDependencia", System.DBNull.Value)
            Else
                arParams(5) = New CmdParameter("@idDependencia", idDependencia)
            End If

            ' opinionpara is bound as given, empty string included; it filters only when its
            ' clause was appended above.
            arParams(6) = New CmdParameter("@opinionpara", opinionpara)

            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds
        End Function

        ''' <summary>
        ''' Saves an opinion as an upsert in one batch. If no row matches the key, a new row is
        ''' inserted; otherwise every matching row is overwritten with the given values. The key is
        ''' stage, study, opinion type and opinionpara, plus each of category, dependency and
        ''' scenario whose id is nonzero.
        ''' </summary>
        Public Function GuardarOpinionAuditorControlInterno(idEtapa As String, idEstudio As Integer, tipoOpinion As String,
                                        idCategoria As Integer, idEscenario As Integer, idDependencia As Integer, opinion As String,
                                        opinionpara As String, idAuditor As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " IF NOT EXISTS ( " + _
                  " SELECT TOP 1 1 " + _
                  " FROM OpinionAuditorControlInterno " + _
                  " WHERE idMenu=@idEtapa " +
                  " and idEstudio=@idEstudio " +
                  " and TipoOpinion =@tipoOpinion " +
                  " and Opinionpara= @opinionpara "

            ' These clauses must mirror the ones appended to the UPDATE's WHERE below, so the
            ' update changes exactly the rows the existence check found.
            If idCategoria <> 0 Then
                sql = sql + " and  idCategoria = isnull(@idCategoria, idCategoria) "
            End If


            If idDependencia <> 0 Then
                sql = sql + " and idDependencia = isnull(@idDependencia, idDependencia)  "
            End If


            If idEscenario <> 0 Then
                sql = sql + " and idEscenario = isnull(@idEscenario, idEscenario) "
            End If

            ' Zero ids reach both the INSERT and the UPDATE as NULL. Example: idCategoria 5,
            ' idEscenario 0 and idDependencia 0 check for a row with idCategoria 5 regardless of
            ' scenario and dependency. The saved row then gets idCategoria 5 with NULL scenario
            ' and dependency, even if the matched row had values there.
            sql = sql + " ) " + _
                   " INSERT INTO OpinionAuditorControlInterno " + _
                         "         (idEstudio, opinion, opinionpara,tipoopinion,idAuditor,idMenu,idCategoria,idEscenario,idDependencia) " + _
                         " VALUES " + _
                         " (@idEstudio, @opinion, @opinionpara, @tipoOpinion, @idAuditor, @idEtapa, @idCategoria,@idEscenario,@idDependencia) " + _
                    " ELSE " + _
                        " UPDATE OpinionAuditorControlInterno " + _
                        " SET idEstudio = @idEstudio " + _
                        " , opinion = @opinion " + _
                        " , opinionpara = @opinionpara " + _
                        " , tipoopinion = @tipoopinion " + _
                        " , idAuditor = @idAuditor " + _
                        " , idMenu = @idEtapa " + _
                        " , idCategoria = @idCategoria " + _
                        " , idEscenario = @idEscenario " + _
                        " , idDependencia = @idDependencia " + _
                        " WHERE idMenu=@idEtapa " +
                        " and idEstudio=@idEstudio " +
                        " and TipoOpinion =@tipoOpinion " +
                        " and Opinionpara= @opinionpara "

            If idCategoria <> 0 Then
                sql = sql + " and  idCategoria = isnull(@idCategoria, idCategoria) "
            End If


            If idDependencia <> 0 Then
                sql = sql + " and idDependencia = isnull(@idDependencia, idDependencia)  "
            End If


            If idEscenario <> 0 Then
                sql = sql + " and idEscenario = isnull(@idEscenario, idEscenario) "
            End If


            Try
                Dim arParams(8) As CmdParameter

                arParams(0) = New CmdParameter("@idEtapa", idEtapa)
                arParams(1) = New CmdParameter("@idEstudio", idEstudio)
                arParams(2) = New CmdParameter("@tipoOpinion", tipoOpinion)
                ' Each zero id is bound as DBNull, so the column is stored as NULL rather than 0.
                If idCategoria = 0 Then
                    arParams(3) = New CmdParameter("@idCategoria", System.DBNull.Value)
                Else
                    arParams(3) = New CmdParameter("@idCategoria", idCategoria)
                End If
                If idEscenario = 0 Then
                    arParams(4) = New CmdParameter("@idEscenario", System.DBNull.Value)
                Else
                    arParams(4) = New CmdParameter("@idEscenario", idEscenario)
                End If
                If idDependencia = 0 Then
                    arParams(5) = New CmdParameter("@idDependencia", System.DBNull.Value)
                Else
                    arParams(5) = New CmdParameter("@idDependencia", idDependencia)
                End If
                arParams(6) = New CmdParameter("@opinion", opinion)
                arParams(7) = New CmdParameter("@opinionpara", opinionpara)
                arParams(8) = New CmdParameter("@idAuditor", idAuditor)


                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function
    End Class
End Namespace
