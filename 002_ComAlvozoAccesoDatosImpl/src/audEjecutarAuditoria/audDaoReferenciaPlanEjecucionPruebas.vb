' Manages references, each a medium plus reference text, attached to a test design and execution
' plan in ReferenciasPlanEjecucionPruebas. The methods check whether a file reference already
' exists, insert and update references, and list them either by plan or by study, stage and
' medium. Queries return DataSets; writes return the result of ExecuteNonQuery.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoReferenciaPlanEjecucionPruebas

    ''' <summary>
    ''' Matches rows whose referencia equals Ruta and whose Medio is the literal 'Magnetico'. An
    ''' empty result table means no such file reference exists yet.
    ''' </summary>
    Public Function ConsultarSiExisteArchivoConElmismoNombre(ByVal Ruta As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()

        sqlComando = " SELECT * " & _
                        "  FROM ReferenciasPlanEjecucionPruebas " & _
                        " Where referencia=@Ruta " & _
                        " And Medio='Magnetico' "

        dsDatos = New DataSet
        parameters = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@ruta", Ruta)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function


    ''' <summary>
    ''' Inserts one reference for the plan and returns ExecuteNonQuery's result for that INSERT.
    ''' </summary>
    Public Function InsertarReferenciaPlanEjecucion(ByVal idDisennoPlanPruebas As Integer, ByVal medio As String, ByVal referencia As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim parameters As CmdParameter()
        Dim sql As String
        Dim insertado As Integer
        Dim dsDatos As DataSet = New DataSet
        sql = "INSERT INTO ReferenciasPlanEjecucionPruebas " & _
                        "(idDisennoyPlanPruebas, Medio, Referencia)" & _
                        "VALUES (@idDisennoyPlanPruebas, @Medio, @Referencia) "
        parameters = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idDisennoyPlanPruebas", idDisennoPlanPruebas)
        parameters(1) = New CmdParameter("@Medio", medio)
        parameters(2) = New CmdParameter("@Referencia", referencia)
        insertado = db.ExecuteNonQuery(sql, CommandType.Text, parameters)
        Return insertado
    End Function

    ''' <summary>
    ''' Updates referencia only on the row matching both plan id and reference id, so a reference id
    ''' from another plan updates nothing. The Medio column keeps its value.
    ''' </summary>
    Public Function ActualizareferenciaPlanEjecucion(ByVal idDisennoPlanPruebas As Integer, ByVal referencia As String, ByVal medio As String, ByVal idReferencia As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim parameters As CmdParameter()
        Dim sql As String
        Dim actualizado As Integer

        sql = "UPDATE ReferenciasPlanEjecucionPruebas " & _
                "SET referencia = @referencia " & _
                "WHERE idDisennoyPlanPruebas = @idDisennoyPlanPruebas " & _
                " AND IdReferencia = @idReferencia"
        parameters = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idDisennoyPlanPruebas", idDisennoPlanPruebas)
        parameters(1) = New CmdParameter("@medio", medio)
        parameters(2) = New CmdParameter("@referencia", referencia)
        parameters(3) = New CmdParameter("@idReferencia", idReferencia)
        actualizado = db.ExecuteNonQuery(sql, CommandType.Text, parameters)
        Return actualizado
    End Function

    ''' <summary>
    ''' Lists the references of one plan; the optional idReferencia narrows the list to one.
    ''' </summary>
    Public Function ConsultarReferenciasPlanEjecucion(ByVal idDisennoyPlanPruebas As Integer, Optional ByVal idReferencia As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        sqlComando = " SELECT idDisennoyPlanPruebas, idReferencia, Medio, referencia" & _
                     " FROM ReferenciasPlanEjecucionPruebas " & _
                     " WHERE  idReferencia= isnull(@idReferencia, idReferencia) and  " & _
                     " idDisennoyPlanPruebas = @idDisennoyPlanPruebas "

        dsDatos = New DataSet
        parameters = New CmdParameter(1) {}

        ' An empty idReferencia is sent as DBNull, so isnull falls back to the column itself and
        ' every reference of the plan matches.
        If idReferencia = "" Then
            parameters(0) = New CmdParameter("@idReferencia", DBNull.Value)
        Else

            parameters(0) = New CmdParameter("@idReferencia", idReferencia)
        End If

        parameters(1) = New CmdParameter("@idDisennoyPlanPruebas", idDisennoyPlanPruebas)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function


    ''' <summary>
    ''' Joins to DisennoyPlanEjecucionPruebas so references can be filtered by the owning plan's
    ''' study and stage together with the medium.
    ''' </summary>
    Public Function ConsultarReferenciasPlanEjecucionporidEstudioyidEtapayMedio(ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal medio As String, Optional ByVal idReferencia As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        sqlComando = "  SELECT R.*" & _
                     " FROM ReferenciasPlanEjecucionPruebas R " & _
                     " INNER JOIN DisennoyPlanEjecucionPruebas D ON D.idDisennoyPlanPruebas=R.idDisennoyPlanPruebas " & _
                     " WHERE D.idEtapa=@idEtapa " & _
                     " AND D.idEstudio=@idEstudio " & _
                     " AND R.Medio=@medio "

        ' The id clause is appended only for non-empty text, so "" returns every reference of that
        ' medium in the study and stage.
        If idReferencia <> "" Then
            sqlComando = sqlComando & "AND idReferencia= @idReferencia "
        End If

        dsDatos = New DataSet
        parameters = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        parameters(2) = New CmdParameter("@medio", medio)
        ' @idReferencia is bound in every case, even when the SQL has no clause that uses it.
        parameters(3) = New CmdParameter("@idReferencia", idReferencia)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function

End Class
End Namespace
