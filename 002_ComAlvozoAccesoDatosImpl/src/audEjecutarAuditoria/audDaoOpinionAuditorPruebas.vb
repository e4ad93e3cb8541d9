' Reads and saves auditor opinions on tests in OpinionPruebas, identified by stage, study and
' opinion type and optionally narrowed by selected site and study area. Both methods treat 0 for
' site or area as not given: the matching filter is left out of the SQL and the parameter is sent
' as DBNull. The save method decides between insert and update inside one SQL batch, so a caller
' does not need to query first.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoOpinionAuditorPruebas
    ''' <summary>
    ''' Returns opinions matching stage, study and type, plus site and area when they are nonzero.
    ''' With site 0 and area 5, it returns the area 5 opinions of every site.
    ''' </summary>
    Public Function ConsultaropinionPruebas(ByVal IdEtapa As String, ByVal idEstudio As Integer, ByVal tipoOpinion As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()

        sqlComando = " SELECT * " & _
                     " FROM OpinionPruebas " & _
                     " WHERE idEtapa=@idEtapa " & _
                     " and idEstudio=@idEstudio " & _
                     " and Tipo =@tipoOpinion "


        ' The site clause is appended only for a nonzero id, so 0 leaves site out of the filter
        ' entirely.
        If idSitioSeleccionado <> 0 Then
            sqlComando = sqlComando & " and  idSitioSeleccionado = isnull(@idSitioSeleccionado, idSitioSeleccionado) "
        End If
        If idEstudioArea <> 0 Then
            sqlComando = sqlComando & " and idEstudioArea = isnull(@idEstudioArea, idEstudioArea)  "
        End If

        dsDatos = New DataSet
        ' All five parameters are always bound, even when their clauses are absent; DBNull stands
        ' in for 0.
        parameters = New CmdParameter(4) {}
        parameters(0) = New CmdParameter("@IdEtapa", IdEtapa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@tipoOpinion", tipoOpinion)


        If idSitioSeleccionado = 0 Then
            parameters(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            parameters(4) = New CmdParameter("@idEstudioArea", DBNull.Value)
        Else
            parameters(4) = New CmdParameter("@idEstudioArea", idEstudioArea)
        End If
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function

    ''' <summary>
    ''' Inserts the opinion when none matches the key and otherwise overwrites the matching rows. It
    ''' returns ExecuteNonQuery's result, or -1 if anything throws.
    ''' </summary>
    Public Function GuardarOpinionAuditorPruebas(ByVal idEtapa As String, _
                                                 ByVal idEstudio As Integer, _
                                                 ByVal tipoOpinion As String, _
                                                 ByVal idSitioSeleccionado As Integer, _
                                                 ByVal idEstudioArea As Integer, _
                                                 ByVal opinion As String, _
                                                 ByVal idAuditor As Integer) As Integer

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim resultado As Integer

        ' The IF NOT EXISTS filter is built under the same conditions as the UPDATE's WHERE below.
        ' Keeping the two identical means a given key is either inserted or updated, never both.
        sqlComando = " IF NOT EXISTS (  SELECT TOP 1 1 " & _
                        " FROM OpinionPruebas " & _
                        " WHERE idEtapa=@idEtapa " & _
                        " and idEstudio=@idEstudio " & _
                        " and Tipo =@tipoOpinion "


        If idSitioSeleccionado <> 0 Then
            sqlComando = sqlComando & " and  idSitioSeleccionado = isnull(@idSitioSeleccionado, idSitioSeleccionado) "
        End If
        If idEstudioArea <> 0 Then
            sqlComando = sqlComando & " and idEstudioArea = isnull(@idEstudioArea, idEstudioArea)  "
        End If
        ' When 0 was passed, parameters 3 and 4 are DBNull, so the INSERT stores NULL site or
        ' area, and the UPDATE writes NULL into those columns of the matched rows.
        sqlComando = sqlComando & " )  INSERT INTO OpinionPruebas  " & _
                   "        (idEstudio, opinion, tipo,idAuditor,idEtapa,idSitioSeleccionado,idEstudioArea) " & _
                    " VALUES  (@idEstudio, @opinion,  @tipoOpinion, @idAuditor, @idEtapa, @idSitioSeleccionado,@idEstudioArea) " & _
                    " ELSE " & _
                      " UPDATE OpinionPruebas " & _
                      " SET idEstudio = @idEstudio " & _
                      " , opinion = @opinion " & _
                      " , tipo = @tipoopinion " & _
                      " , idAuditor = @idAuditor " & _
                      " , idEtapa = @idEtapa " & _
                      " , idSitioSeleccionado = @idSitioSeleccionado " & _
                      " , idEstudioArea = @idEstudioArea " & _
                      " WHERE idEtapa=@idEtapa " & _
                      " and idEstudio=@idEstudio " & _
                      " and Tipo =@tipoOpinion "
        ' These appends must mirror those at the top of the batch. If they diverged, the existence
        ' check and the update would look at different rows.
        If idSitioSeleccionado <> 0 Then
            sqlComando = sqlComando & " and  idSitioSeleccionado = isnull(@idSitioSeleccionado, idSitioSeleccionado) "
        End If
        If idEstudioArea <> 0 Then
            sqlComando = sqlComando & " and idEstudioArea = isnull(@idEstudioArea, idEstudioArea)  "
        End If

        Try
            Dim parameters As CmdParameter()
            parameters = New CmdParameter(6) {}
            parameters(0) = New CmdParameter("@idEtapa", idEtapa)
            parameters(1) = New CmdParameter("@idEstudio", idEstudio)
            parameters(2) = New CmdParameter("@tipoOpinion", tipoOpinion)

            If idSitioSeleccionado = 0 Then
                parameters(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
            Else
                parameters(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
            End If
            If idEstudioArea = 0 Then
                parameters(4) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                parameters(4) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If

            parameters(5) = New CmdParameter("@opinion", opinion)
            parameters(6) = New CmdParameter("@idAuditor", idAuditor)
            Dim resultadoAux As Integer
            ' The whole IF/INSERT/ELSE/UPDATE batch is sent as one command, and its result becomes
            ' the return value.
            resultadoAux = db.ExecuteNonQuery(sqlComando, CommandType.Text, parameters)

            resultado = resultadoAux

        Catch ex As Exception
            ' Every exception collapses to -1, so callers cannot tell one failure from another.
            resultado = -1
        Finally
            ' Close runs after both the success and the failure path, so the connection taken
            ' above is released either way.
            db.Close()
        End Try

        Return resultado
    End Function

End Class
End Namespace
