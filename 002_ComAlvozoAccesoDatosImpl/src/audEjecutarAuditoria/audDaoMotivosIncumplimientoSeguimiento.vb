' Reads and writes the non-compliance reasons defined for each study and stage, and the reasons
' chosen for each follow-up execution. It uses two tables: MotivosSeguimiento holds the reason
' catalogue, and MotivosSeguimientoSeleccionados links a catalogue reason to an execution. Every
' method gets the database service from LocalizadorAccesoDatos, builds a parameterised SQL text
' command and runs it. Reads go through ExecuteQuery into a new DataSet, and writes go through
' ExecuteScalar. No state is kept between calls, and a link refers to a catalogue reason by
' idMotivo, so a reason must exist before it can be linked.
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio


Namespace audEjecutarAuditoria
Public Class audDaoMotivosIncumplimientoSeguimiento

    ''' <summary>
    ''' Counts how often each catalogue reason of the given study and stage was chosen in executions
    ''' that match the given cut-off. Both joins are inner joins, so a reason that was never chosen
    ''' produces no row rather than a zero count. For example, a reason picked in three matching
    ''' executions returns numeroveces = 3, and a reason never picked is absent. The porcentaje
    ''' column is an empty string on every row.
    ''' </summary>
    Public Function ConsultarCantidadMotivosSeguimiento(idEtapa As String, idEstudio As Integer, idFechaCorte As Integer) As DataSet

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = "   SELECT  DISTINCT   M.idMotivo, M.descripcion, count(MS.idMotivo) as numeroveces, '' as porcentaje    " & _
                "FROM MotivosSeguimientoSeleccionados MS   " & _
                "  INNER JOIN MotivosSeguimiento M ON M.idMotivo= MS.idMotivo  " & _
                "    AND M.idEstudio=@idEstudio  " & _
                "    AND M.idEtapa=@idEtapa   " & _
                "  INNER JOIN EjecucionSeguimiento E ON E.idEjecucionSeguimiento=MS.idEjecucionSeguimiento " & _
                "    AND idFechaCorte=@idFechaCorte  GROUP BY M.idMotivo, M.descripcion "
        Dim resultado As New DataSet
        ' In Visual Basic the array bound is the last index, so parameters(2) holds three entries,
        ' one for each placeholder in the query.
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(2) = New CmdParameter("@idFechaCorte ", idFechaCorte)


        dataBase.ExecuteQuery(resultado, query, CommandType.Text, parameters)


        ConsultarCantidadMotivosSeguimiento = resultado


    End Function

    ''' <summary>
    ''' Returns the id and description of the reasons for one study and stage, optionally narrowed
    ''' to a single reason.
    ''' </summary>
    Public Function ConsultarMotivosdeIncumplimientoporEtapayEstudio(idEtapa As String, idEstudio As Integer, Optional idMotivo As String = "") As DataSet

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim query As String
        query = " SELECT idMotivo,Descripcion " & _
                " FROM motivosseguimiento " & _
                " WHERE idEstudio=@idEstudio " & _
                " AND idEtapa=@idEtapa " & _
                " AND idMotivo = isnull(@idMotivo,idMotivo) "
        Dim resultado As New DataSet
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        ' An empty idMotivo is sent as DBNull, so ISNULL(@idMotivo, idMotivo) compares each row's
        ' idMotivo with itself and every reason of the study and stage matches. Any other value
        ' limits the result to the reason with that id.
        If idMotivo = "" Then
            parameters(2) = New CmdParameter("@idMotivo ", DBNull.Value)
        Else
            parameters(2) = New CmdParameter("@idMotivo", idMotivo)
        End If


        dataBase.ExecuteQuery(resultado, query, CommandType.Text, parameters)


        ConsultarMotivosdeIncumplimientoporEtapayEstudio = resultado


    End Function

    ''' <summary>
    ''' Inserts a new catalogue reason for the study and stage and returns its identity. The
    ''' trailing SELECT SCOPE_IDENTITY() in the same batch makes the new row's id the scalar result,
    ''' and that value is narrowed to Integer when it is assigned.
    ''' </summary>
    Public Function AgregarMotivosdeincumplimientoporEstudioyEtapa(ByVal idEstudio As Integer,
                                  ByVal idEtapa As String, ByVal Motivo As String) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = "INSERT INTO motivosseguimiento ( Descripcion,idEstudio,idEtapa) " & _
                "VALUES ( @descripcion,@idEstudio,@idEtapa) " & _
                "SELECT SCOPE_IDENTITY(); "
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        parameters(2) = New CmdParameter("@descripcion", Motivo)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        AgregarMotivosdeincumplimientoporEstudioyEtapa = Resultado
    End Function

    ''' <summary>
    ''' Changes only the description of the reason identified by idMotivo; its study and stage keep
    ''' their values.
    ''' </summary>
    Public Function ActualizarMotivosdeincumplimientoporEstudioyEtapa(ByVal idMotivo As Integer,
                                  ByVal Motivo As String) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = " UPDATE motivosseguimiento " & _
                " SET descripcion=@descripcion " & _
                " WHERE idMotivo=@idMotivo "
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idMotivo", idMotivo)
        parameters(1) = New CmdParameter("@descripcion", Motivo)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        ActualizarMotivosdeincumplimientoporEstudioyEtapa = Resultado
    End Function


    ''' <summary>
    ''' Deletes one catalogue reason by id. This statement touches only MotivosSeguimiento, not the
    ''' link rows in MotivosSeguimientoSeleccionados.
    ''' </summary>
    Public Function QuitarMotivosdeincumplimientoporId(ByVal idMotivo As Integer) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = "DELETE FROM motivosseguimiento " & _
                " WHERE idMotivo=@idMotivo "
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idMotivo", idMotivo)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        QuitarMotivosdeincumplimientoporId = Resultado
    End Function


    ''' <summary>
    ''' Lists every reason of the study and stage and marks which ones were chosen for one
    ''' execution. The RIGHT JOIN keeps all catalogue reasons, and the execution filter sits in the
    ''' ON clause rather than in WHERE, so reasons that were not chosen still appear; moving the
    ''' filter to WHERE would drop them. motivoSeleccionado holds the link row's id, or 0 when the
    ''' reason is not linked. For example, a reason linked by row 42 shows 42, and an unlinked
    ''' reason shows 0.
    ''' </summary>
    Public Function ConsultarMotivosdeIncumplimientoporEtapayEstudioSeleccionados(idEtapa As String, idEstudio As Integer, idEjecucionSeguimiento As String) As DataSet

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim query As String
        query = " SELECT  M.idMotivo, M.descripcion, ISNULL(MS.idMotivoSeleccionado,0) as motivoSeleccionado " & _
                " FROM MotivosSeguimientoSeleccionados MS " & _
                " RIGHT JOIN MotivosSeguimiento M ON M.idMotivo= MS.idMotivo " & _
                " AND MS.idEjecucionSeguimiento=@idEjecucionSeguimiento " & _
                " WHERE M.idEstudio=@idEstudio " & _
                " AND M.idEtapa=@idEtapa "
        Dim resultado As New DataSet
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(2) = New CmdParameter("@idEjecucionSeguimiento ", idEjecucionSeguimiento)


        dataBase.ExecuteQuery(resultado, query, CommandType.Text, parameters)


        ConsultarMotivosdeIncumplimientoporEtapayEstudioSeleccionados = resultado


    End Function


    ''' <summary>
    ''' Links the row's idMotivo to its idEjecucionSeguimiento and returns the new link id through
    ''' SCOPE_IDENTITY. This method does not look for an existing link before it inserts.
    ''' </summary>
    Public Function AgregarMotivosdeincumplimientoSeleccionados(ByVal fila As Com.Alvozo.LogicaNegocio.DsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimientoRow) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim query As String
        query = "INSERT INTO MotivosSeguimientoSeleccionados (idMotivo,idEjecucionseguimiento) " & _
                "VALUES ( @idMotivo,@idEjecucionSeguimiento) " & _
                "SELECT SCOPE_IDENTITY(); "
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idMotivo", fila.idMotivo)
        parameters(1) = New CmdParameter("@idEjecucionSeguimiento", fila.idEjecucionSeguimiento)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        AgregarMotivosdeincumplimientoSeleccionados = Resultado
    End Function

    ''' <summary>
    ''' Removes one link by its idMotivoSeleccionado, which is the id returned when the link was
    ''' added and the value shown as motivoSeleccionado in the selection query. No other field of
    ''' the row is used.
    ''' </summary>
    Public Function QitarMotivosdeincumplimientoSeleccionados(ByVal fila As Com.Alvozo.LogicaNegocio.DsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimientoRow) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = "DELETE FROM MotivosSeguimientoSeleccionados " & _
                " WHERE idMotivoSeleccionado= @idMotivoSeleccionado "
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idMotivoSeleccionado", fila.idMotivoSeleccionado)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        QitarMotivosdeincumplimientoSeleccionados = Resultado
    End Function

    ''' <summary>
    ''' Removes all links of one execution in a single statement, whatever reasons they point to;
    ''' the catalogue reasons themselves stay.
    ''' </summary>
    Public Function QuitarMotivosdeincumplimientopoIdEjecucionSeguimiento(ByVal idEjecucionSeguimiento As Integer) As Integer

        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim query As String
        query = "DELETE FROM motivosSeguimientoseleccionados " & _
                " WHERE idEjecucionSeguimiento= @idEjecucionSeguimiento  "
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idEjecucionSeguimiento", idEjecucionSeguimiento)

        Dim Resultado As Integer
        Resultado = dataBase.ExecuteScalar(query, CommandType.Text, parameters)

        QuitarMotivosdeincumplimientopoIdEjecucionSeguimiento = Resultado
    End Function


End Class
End Namespace
