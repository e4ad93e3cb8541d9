' Stores overtime reasons in MotivosSobretiempo and records which of them are chosen for a given
' company, study and stage in MotivosAuditoria. Every method gets a database service from
' LocalizadorAccesoDatos, builds fixed SQL text with named parameters, and runs it as
' CommandType.Text. The insert, update and delete methods return the affected row count, or -1
' when any exception is thrown, and close the connection in a Finally block. The query methods
' fill a new DataSet and return it, letting exceptions reach the caller. The delete and insert on
' MotivosAuditoria share the same company, study and stage key, so a stage's selection can be
' cleared and then rebuilt one row at a time.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
Public Class audDaoMotivosSobretiempo

    ''' <summary>
    ''' Adds one reason; idMotivo is not in the column list, so the insert relies on the table to
    ''' supply it.
    ''' </summary>
    Public Function InsertarMotivosSobretiempo(ByVal descripcion As String, ByVal detalle As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim cmdText As String = "INSERT INTO MotivosSobretiempo ( descripcion,detalle)VALUES (@descripcion, @detalle)"

        Try
            Dim result As Integer
            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@descripcion", descripcion)
            parameters(1) = New CmdParameter("@detalle", detalle)
            result = db.ExecuteNonQuery(cmdText, CommandType.Text, parameters)
            Return result
        Catch
            Return -1
        Finally
            ' Finally runs even after a Return in Try or Catch, so the connection is closed on
            ' both paths.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites both text fields of the reason whose id matches; returns 0 when no row has that id.
    ''' </summary>
    Public Function ActualizarMotivosSobretiempo(ByVal descripcion As String, _
                                                 ByVal detalle As String, _
                                                 ByVal idMotivo As Int32) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim cmdText As String = "UPDATE MotivosSobretiempo SET descripcion = @descripcion " & _
                                ", detalle = @detalle WHERE " & _
                                "idMotivo = @idMotivo  "

        Try
            Dim result As Integer
            ' VB sizes arrays by upper bound, so parameters(2) holds three elements, indexes 0 to
            ' 2.
            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@descripcion", descripcion)
            parameters(1) = New CmdParameter("@detalle", detalle)
            parameters(2) = New CmdParameter("@idMotivo", idMotivo)
            result = db.ExecuteNonQuery(cmdText, CommandType.Text, parameters)
            Return result
        Catch
            Return -1
        Finally
            db.Close()
        End Try
    End Function


    ''' <summary>
    ''' Returns a DataSet whose table has no rows when the id matches nothing.
    ''' </summary>
    Public Function ConsultarMotivosSobreTiempoporid(ByVal idMotivo As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "  SELECT " & _
              "idMotivo,descripcion,detalle " & _
              " FROM MotivosSobretiempo " & _
              " WHERE idMotivo= @idMotivo "
        Dim ds As New DataSet
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idMotivo", idMotivo)
        ' Not wrapped in Try, so a query failure propagates to the caller instead of returning a
        ' sentinel.
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds

    End Function

    ''' <summary>
    ''' Lists every reason, with no filter.
    ''' </summary>
    Public Function ConsultarMotivosSobreTiempo() As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "  SELECT " & _
              "idMotivo,descripcion,detalle " & _
              " FROM MotivosSobretiempo "
        Dim ds As New DataSet

        db.ExecuteQuery(ds, sql, CommandType.Text)
        Return ds

    End Function

    ''' <summary>
    ''' Returns every reason, each flagged with whether it is chosen for the given company, study
    ''' and stage.
    ''' </summary>
    Public Function ConsultarMotivosSeleccionados(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' The stage, study and company tests sit in the LEFT JOIN's ON clause, not a WHERE, so
        ' unmatched reasons still appear. Seleccionado is the reason's id when a matching
        ' MotivosAuditoria row exists, else 0. For example, with reasons 1, 2, 3 and only 2
        ' chosen, seleccionado comes back 0, 2, 0.
        sql = "  SELECT " & _
              "MotivosSobretiempo.idMotivo,descripcion,detalle,isnull(MotivosAuditoria.idMotivo,0) as seleccionado " & _
              " FROM MotivosSobretiempo " & _
              " LEFT JOIN MotivosAuditoria " & _
              " ON MotivosSobretiempo.idMotivo=MotivosAuditoria.idMotivo " & _
              " AND idEstudio=@idEstudio " & _
              " AND idEtapa=@idEtapa " & _
              " AND idEmpresa=@idEmpresa "
        Dim ds As New DataSet
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        parameters(2) = New CmdParameter("@idEtapa", IdEtapa)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds

    End Function


    ''' <summary>
    ''' Returns only the MotivosAuditoria rows for the key, with all their columns, rather than the
    ''' full reason list.
    ''' </summary>
    Public Function ConsultarMotivosporEstudioyEtapa(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "  SELECT " & _
              "* " & _
              " FROM MotivosAuditoria " & _
              " WHERE idEstudio=@idEstudio " & _
              " AND idEtapa=@idEtapa " & _
              " AND idEmpresa=@idEmpresa "
        Dim ds As New DataSet
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        parameters(2) = New CmdParameter("@idEtapa", IdEtapa)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds

    End Function


    ''' <summary>
    ''' The INNER JOIN keeps only reasons with a matching selection row. The joined idMotivo then
    ''' equals the reason's own id, so seleccionado here always holds that id and never 0.
    ''' </summary>
    Public Function ReporteMotivosSeleccionados(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "  SELECT " & _
              "MotivosSobretiempo.idMotivo,descripcion,detalle,isnull(MotivosAuditoria.idMotivo,0) as seleccionado " & _
              " FROM MotivosSobretiempo " & _
              " INNER JOIN MotivosAuditoria " & _
              " ON MotivosSobretiempo.idMotivo=MotivosAuditoria.idMotivo " & _
              " AND idEstudio=@idEstudio " & _
              " AND idEtapa=@idEtapa " & _
              " AND idEmpresa=@idEmpresa "
        Dim ds As New DataSet
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        parameters(2) = New CmdParameter("@idEtapa", IdEtapa)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds


    End Function

    ''' <summary>
    ''' Inserts one selection row, taking company, study, reason and stage from the typed row. A
    ''' successful call returns 1, and any exception returns -1.
    ''' </summary>
    Public Function GuardarMotivosSeleccionados(ByVal fila As LogicaNegocio.DsMotivosSobretiempo.TblMotivosSobretiempoRow) As Integer

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim cmdText As String = "INSERT INTO MotivosAuditoria (idEmpresa,idEstudio,idMotivo,idEtapa) " & _
                                " VALUES (@idEmpresa, @idEstudio, @idMotivo, @idEtapa) "


        Try
            Dim result As Integer
            Dim parameters(3) As CmdParameter

            ' The array order differs from the VALUES order; each value is tied to its placeholder
            ' by parameter name.
            parameters(0) = New CmdParameter("@idMotivo", fila.idMotivo)
            parameters(1) = New CmdParameter("@idEtapa", fila.idEtapa)
            parameters(2) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            parameters(3) = New CmdParameter("@idEstudio", fila.idEstudio)

            result = db.ExecuteNonQuery(cmdText, CommandType.Text, parameters)
            Return result

        Catch
            Return -1
        Finally
            db.Close()
        End Try
    End Function


    ''' <summary>
    ''' Removes every selection for the company, study and stage key at once, returning how many
    ''' rows went, or 0 when there were none.
    ''' </summary>
    Public Function EliminarMotivosSeleccionados(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim cmdText = "DELETE FROM MotivosAuditoria " & _
                      "WHERE  " & _
                      "IdEmpresa = @idEmpresa " & _
                      "AND IdEstudio = @idEstudio " & _
                      "AND IdEtapa = @idEtapa"

        Try
            Dim result As Integer
            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            parameters(1) = New CmdParameter("@idEstudio", IdEstudio)
            parameters(2) = New CmdParameter("@idEtapa", IdEtapa)

            result = db.ExecuteNonQuery(cmdText, CommandType.Text, parameters)
            Return result


        Catch
            Return -1
        Finally
            db.Close()
        End Try

    End Function

End Class
End Namespace
