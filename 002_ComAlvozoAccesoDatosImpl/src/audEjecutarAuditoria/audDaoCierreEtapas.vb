' Data access for closing audit stages of an Estudio record. It reads the last finished menu step
' of a stage and the stage state columns, and it writes either one stage state or the final audit
' state. Every method gets its IDataBase from LocalizadorAccesoDatos and runs parameterized text
' SQL. Only the two update methods close the database; they return -1 on any exception.
Imports Com.Alvozo.AccesoDatos


Namespace audEjecutarAuditoria
Public Class audDaoCierreEtapas

    Public Function ConsultarUltimopasoTerminadoEtapa(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet

        Dim oDatabase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim oDatos As DataSet
        Dim sSql As String

        ' The LIKE prefix keeps only menu ids that start with idEtapa, and only steps with Estado
        ' 'T' count. MAX compares the ids as text, so "04040510" ranks below "040406". With no
        ' matches, the result still holds one row with a null value.
        sSql = "" +
        "  SELECT MAX(idMenu) as ultimopasoterminado " +
        "  FROM menuEstados " +
        "  WHERE idEstudio= @idEstudio " +
        "  AND  idMenu  like ''+ @idEtapa +'%'" +
        "  AND Estado = 'T' "

        oDatos = New DataSet()

        Dim args() As CmdParameter
        ' ReDim sets the upper bound, so args(1) gives two slots.
        ReDim args(1)
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idEtapa", idEtapa)

        oDatabase.ExecuteQuery(oDatos, sSql, CommandType.Text, args)

        Return oDatos

    End Function

    Public Function ConsultarEstadoEtapa(ByVal idEstudio As Integer) As DataSet
        Dim oDatabase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim oDatos As DataSet
        Dim sSql As String

        sSql = "" +
        "  SELECT EstadoE5,EstadoE6,EstadoE7,EstadoFinalAuditoria " +
        "  FROM Estudio " +
        "  WHERE idEstudio=@idEstudio "

        oDatos = New DataSet()

        Dim args() As CmdParameter
        ReDim args(0)
        args(0) = New CmdParameter("@idEstudio", idEstudio)


        oDatabase.ExecuteQuery(oDatos, sSql, CommandType.Text, args)

        Return oDatos

    End Function

    Public Function ActualizarEstadoEtapas(ByVal idEstudio As Integer, ByVal idEstado As String, ByVal idEtapa As String) As Integer
        Dim oDatabase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sSql As String

        sSql = "" +
        "  UPDATE Estudio "
        ' Only these three stage codes pick a column. Any other idEtapa adds no SET clause, so the
        ' statement fails and the method returns -1.
        If idEtapa = "040405" Then
            sSql += " SET EstadoE5 = @idEstado "
        End If

        If idEtapa = "040406" Then
            sSql += " SET EstadoE6 = @idEstado "
        End If

        If idEtapa = "040407" Then
            sSql += " SET EstadoE7 = @idEstado "
        End If

        sSql += " WHERE idEstudio = @idEstudio "

        Try
            Dim args() As CmdParameter
            ReDim args(2)
            args(0) = New CmdParameter("@idEstudio", idEstudio)
            args(1) = New CmdParameter("@idEstado", idEstado)
            args(2) = New CmdParameter("@idEtapa", idEtapa)

            ' Returns the number of rows updated; 0 means no Estudio has that id.
            Return oDatabase.ExecuteNonQuery(sSql, CommandType.Text, args)
        Catch
            Return -1
        Finally
            ' Runs after the return value is computed, on both success and failure.
            oDatabase.Close()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same error and close handling as ActualizarEstadoEtapas, but always writes
    ''' EstadoFinalAuditoria.
    ''' </summary>
    Public Function ActualizarEstadoAuditoria(ByVal idEstudio As Integer, ByVal idEstado As String) As Integer
        Dim oDatabase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sSql As String

        sSql = "" +
        "  UPDATE Estudio "
        sSql += " SET EstadoFinalAuditoria = @idEstado "
        sSql += " WHERE idEstudio = @idEstudio "

        Try
            Dim args() As CmdParameter
            ReDim args(1)
            args(0) = New CmdParameter("@idEstudio", idEstudio)
            args(1) = New CmdParameter("@idEstado", idEstado)


            Return oDatabase.ExecuteNonQuery(sSql, CommandType.Text, args)
        Catch
            Return -1
        Finally
            oDatabase.Close()
        End Try
    End Function


End Class
End Namespace
