' Reads the backup history and starts a full database backup through the IDataBase service
' obtained from LocalizadorAccesoDatos. consultarHistorialBackup joins HistorialBackup with
' Usuario and returns a DataSet for one backup, or for all backups when no id is given.
' GenerarBackup passes the whole job to the stored procedure SP_GeneraBackupBDCompleto. Both
' methods turn an empty optional string into DBNull, so the SQL side treats it as not given.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoBackups
        ''' <summary>
        ''' Metodo para consultar los datos del backup realizado.
        ''' </summary>
        ''' <param name="idBackup">Identificador del backup; vacio consulta todos</param>
        ''' <returns>Resultado de la consulta</returns>
        Public Function consultarHistorialBackup(Optional ByVal idBackup As String = "") As Object
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The Usuario column is built as id, hyphen, first name and last name; for example,
            ' user 12 shows as "12-" followed by both names. The Convert to varchar is needed
            ' because + with an int operand would attempt numeric addition.
            Dim sql As String = "" & _
            "  SELECT idBackup, DescripcionBackup, comentarios, fecha," & _
            "  Convert(varchar(12),HistorialBackup.idUsuario) +'-'+ Usuario.nombreUsuario + ' ' + apellidoUsuario as Usuario " & _
            " FROM HistorialBackup " & _
            " INNER JOIN Usuario ON Usuario.idUsuario=HistorialBackup.idUsuario " & _
            " WHERE idBackup=ISNULL(@idBackup,idBackup) "
            Dim ds As New DataSet
            Dim parameter(0) As CmdParameter
            ' With DBNull, ISNULL(@idBackup,idBackup) turns the filter into idBackup=idBackup,
            ' which holds for every row with a non-null idBackup, so the whole history is
            ' returned.
            If idBackup = "" Then
                parameter(0) = New CmdParameter("@idBackup", DBNull.Value)
            Else
                parameter(0) = New CmdParameter("@idBackup", idBackup)
            End If

            dao.ExecuteQuery(ds, sql, CommandType.Text, parameter)

            Return ds

        End Function

        ''' <summary>
        ''' Metodo que se usa para generar el backup de la Base de Datos de Alvozo.
        ''' </summary>
        Public Sub GenerarBackup(ByVal Ruta As String, ByVal idUsuario As Integer, Optional ByVal comentarios As String = "")
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SP_GeneraBackupBDCompleto"

            Dim parameter(2) As CmdParameter
            parameter(0) = New CmdParameter("@Ruta", Ruta)
            parameter(1) = New CmdParameter("@idUsuario", idUsuario)
            ' An empty comment is sent as NULL rather than as an empty string. Ruta and idUsuario
            ' are passed unchanged for the procedure to use.
            If comentarios = "" Then
                parameter(2) = New CmdParameter("@comentarios", DBNull.Value)
            Else
                parameter(2) = New CmdParameter("@comentarios", comentarios)
            End If
            ' CommandType.StoredProcedure makes sql the procedure name rather than SQL text.
            dao.ExecuteNonQuery(sql, CommandType.StoredProcedure, parameter)
        End Sub

    End Class
End Namespace
