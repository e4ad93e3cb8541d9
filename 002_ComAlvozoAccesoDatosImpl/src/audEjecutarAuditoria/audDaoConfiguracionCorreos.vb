Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data
Namespace audEjecutarAuditoria
''' <summary>
''' Each method obtains a database service from LocalizadorAccesoDatos and runs one named-parameter
''' SQL statement against the ConfiguraCorreo table; the insert and update close that service in
''' Finally.
''' </summary>
Public Class audDaoConfiguracionCorreos

    Function InsertarConfiguracioncorreo(ByVal Host As String, ByVal puerto As Integer, ByVal emailEnvios As String, ByVal pasWord As String, ByVal HabilitaSSL As Boolean, ByVal idempresa As Integer, ByVal NombreIdentificaCorreo As String) As Integer
        ' The service is obtained before the Try, so the Finally can close it; an exception thrown
        ' here is outside the Try and reaches the caller.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The @NombreIdentificaCorreo placeholder fills the NombreIdentificarEnvio column.
        Dim sql As String = "    INSERT INTO ConfiguraCorreo (Host,puerto,emailEnvios,pasWord,HabilitaSSL,idEmpresa,NombreIdentificarEnvio) " &
                            "VALUES (@Host,@puerto,@emailEnvios,@pasWord,@HabilitaSSL,@idEmpresa,@NombreIdentificaCorreo) "
        Try
            ' A bound of 6 gives seven slots, one per placeholder in the VALUES list.
            Dim parameters(6) As AccesoDatos.CmdParameter
            parameters(0) = New AccesoDatos.CmdParameter("@Host ", Host)
            parameters(1) = New AccesoDatos.CmdParameter("@puerto", puerto)
            parameters(2) = New AccesoDatos.CmdParameter("@emailEnvios", emailEnvios)
            parameters(3) = New AccesoDatos.CmdParameter("@pasWord", pasWord)
            parameters(4) = New AccesoDatos.CmdParameter("@HabilitaSSL", HabilitaSSL)
            parameters(5) = New AccesoDatos.CmdParameter("@idEmpresa", idempresa)
            parameters(6) = New AccesoDatos.CmdParameter("@NombreIdentificaCorreo", NombreIdentificaCorreo)

            Return db.ExecuteNonQuery(sql, CommandType.Text, parameters)
        Catch ex As Exception

            ' Any failure returns -1; otherwise the caller gets the value ExecuteNonQuery returns.
            Return -1
        Finally
            ' Runs on both success and failure, so the connection is closed before the value is
            ' returned.
            db.Close()
        End Try

    End Function
    ''' <summary>
    ''' Returns what ExecuteNonQuery returns, or -1 on any exception. A row is changed only when
    ''' both idConfiguracion and idEmpresa match, so a configuration id that belongs to another
    ''' company updates nothing. The SET list leaves idEmpresa unchanged.
    ''' </summary>
    Function ModificarConfiguracioncorreo(ByVal Host As String, ByVal puerto As Integer, ByVal emailEnvios As String, ByVal pasWord As String, ByVal HabilitaSSL As Boolean, ByVal idConfiguracion As Integer, ByVal idEmpresa As Integer, ByVal NombreIdentificaCorreo As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String = "   UPdate ConfiguraCorreo " &
                            " SET Host= @Host  ,puerto=@puerto  ," &
                            " emailEnvios=@emailEnvios  ,pasWord=@pasWord  ," &
                            "HabilitaSSL = @HabilitaSSL  ,NombreIdentificarEnvio=@NombreIdentificaCorreo " &
                            "WHERE idConfiguracion=@idConfiguracion and idempresa =@idEmpresa "
        Try
            ' A bound of 7 gives eight slots: six for the SET values and two for the WHERE keys.
            Dim parameters(7) As AccesoDatos.CmdParameter
            parameters(0) = New AccesoDatos.CmdParameter("@Host ", Host)
            parameters(1) = New AccesoDatos.CmdParameter("@puerto", puerto)
            parameters(2) = New AccesoDatos.CmdParameter("@emailEnvios", emailEnvios)
            parameters(3) = New AccesoDatos.CmdParameter("@pasWord", pasWord)
            parameters(4) = New AccesoDatos.CmdParameter("@HabilitaSSL", HabilitaSSL)
            parameters(5) = New AccesoDatos.CmdParameter("@idConfiguracion", idConfiguracion)
            parameters(6) = New AccesoDatos.CmdParameter("@idEmpresa", idEmpresa)
            parameters(7) = New AccesoDatos.CmdParameter("@NombreIdentificaCorreo", NombreIdentificaCorreo)


            Return db.ExecuteNonQuery(sql, CommandType.Text, parameters)
        Catch ex As Exception

            Return -1
        Finally
            db.Close()
        End Try

    End Function


    ''' <summary>
    ''' Returns the filled DataSet. idConfiguracion is a String and is bound as given, so the SQL
    ''' side compares it with the idConfiguracion column.
    ''' </summary>
    Function ConsultarInformacionConfiguracionCorreoEmpresa(ByVal idEmpresa As Integer, Optional ByVal idConfiguracion As String = "") As DataSet


        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' isnull(@idConfiguracion, idConfiguracion) makes the second test optional. When the
        ' parameter is NULL, the column is compared with itself, which holds for each row whose
        ' idConfiguracion is not NULL. For example, idEmpresa 3 with "" returns every
        ' configuration of company 3, while "5" returns only configuration 5 of company 3.
        Dim sql As String = "  SELECT *  FROM ConfiguraCorreo " &
                            " WHERE idEmpresa= @idEmpresa AND idConfiguracion=isnull(@idConfiguracion,idConfiguracion) "

        Dim tdata As New DataSet
        Dim parameters(1) As AccesoDatos.CmdParameter

        parameters(0) = New AccesoDatos.CmdParameter("@idEmpresa", idEmpresa)

        ' An empty idConfiguracion, the default, selects all configurations of the company; any
        ' other value selects just that one.
        If idConfiguracion <> "" Then
            parameters(1) = New AccesoDatos.CmdParameter("@idConfiguracion", idConfiguracion)
        Else
            ' DBNull.Value sends SQL NULL rather than an empty string, and that is what makes
            ' isnull fall back to the column itself.
            parameters(1) = New AccesoDatos.CmdParameter("@idConfiguracion", DBNull.Value)
        End If


        ' This query has no Try block, so its exceptions reach the caller instead of being turned
        ' into a return value.
        db.ExecuteQuery(tdata, sql, CommandType.Text, parameters)

        ' If no rows match, the DataSet still comes back, filled by ExecuteQuery with whatever it
        ' returned for zero rows.
        Return tdata


    End Function

End Class
End Namespace
