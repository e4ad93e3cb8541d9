' Reads and writes PuntoInteres rows, each holding a description linked to a company and a study.
' In the read methods, a zero argument is sent as DBNull. Only the list query wraps its parameters
' in isnull, so zero means "no filter" there but "no match" in the lookup by id. Each write
' returns the value of ExecuteNonQuery, returns -1 after any exception, and closes the connection
' in Finally.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria

    Public Class audDaoPuntoInteres

        Public Function ConsultarPuntosdeInteres(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' isnull(@p, column) turns a NULL parameter into a comparison of the column with
            ' itself, which drops that filter. Rows whose own column is NULL still fail that
            ' comparison.
            Dim sqlQuery As String = "SELECT idPuntoInteres,descripcionPunto FROM PuntoInteres " & _
            " WHERE idEmpresa= isnull( @idEmpresa ,idEmpresa) AND idEstudio = isnull (@idEstudio, idEstudio) "
            Dim dt As New DataSet
            Dim params(1) As CmdParameter
            ' With IdEmpresa 0 and IdEstudio 7, the query returns the points of study 7 for every
            ' company.
            If IdEmpresa = 0 Then
                params(0) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            End If
            If IdEstudio = 0 Then
                params(1) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idEstudio", IdEstudio)
            End If
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text, params)
            Return dt
        End Function

        Public Function ConsultarPuntosdeInteresporId(ByVal Id As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlQuery As String = "SELECT idPuntoInteres,descripcionPunto FROM PuntoInteres " & _
            " WHERE idPuntoInteres= @idPunto "
            Dim dt As New DataSet
            Dim params(0) As CmdParameter
            ' With Id 0 the condition becomes idPuntoInteres = NULL, which is never true, so the
            ' DataSet comes back with an empty table rather than every row.
            If Id = 0 Then
                params(0) = New CmdParameter("@idPunto", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idPunto", Id)
            End If
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text, params)
            Return dt
        End Function

        Public Function InsertarPuntoInteres(ByVal descripcion As String, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlQuery As String = "INSERT INTO PuntoInteres (descripcionpunto, idEmpresa,IdEstudio)" & _
            "VALUES (@descripcion,@idEmpresa,@idEstudio)"
            ' Any exception is turned into -1, so callers must read the return value to detect a
            ' failed insert.
            Try
                Dim params(2) As CmdParameter
                params(0) = New CmdParameter("@descripcion", descripcion)
                params(1) = New CmdParameter("@idEmpresa", IdEmpresa)
                params(2) = New CmdParameter("@idEstudio", IdEstudio)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        Public Function ActualizarPuntoInteres(ByVal IdPunto As Integer, ByVal descripcion As String, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only idPuntoInteres selects the row. Because SET also writes idEmpresa and
            ' idEstudio, this update can move a point to another company or study, and passing the
            ' wrong ids silently reassigns it.
            Dim sqlQuery As String = "UPDATE PuntoInteres SET descripcionpunto = @descripcion , idEmpresa = @idEmpresa , idEstudio = @idEstudio " & _
            "WHERE idPuntoInteres = @idPunto "
            Try
                Dim params(3) As CmdParameter
                params(0) = New CmdParameter("@descripcion", descripcion)
                params(1) = New CmdParameter("@idPunto", IdPunto)
                params(2) = New CmdParameter("@idEmpresa", IdEmpresa)
                params(3) = New CmdParameter("@idEstudio", IdEstudio)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        Public Function EliminarPuntoInteres(ByVal IdPunto As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Deletes by point id alone, with no check on company or study.
            Dim sqlQuery As String = "DELETE FROM PuntoInteres WHERE idPuntoInteres = @idPunto "
            Try
                Dim params(0) As CmdParameter
                params(0) = New CmdParameter("@idPunto", IdPunto)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function
    End Class
End Namespace
