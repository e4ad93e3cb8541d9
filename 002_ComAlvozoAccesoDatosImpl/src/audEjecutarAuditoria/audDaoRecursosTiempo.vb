' Reads and writes the hour budget stored in etapa rows for one company (idEmpresa) and study
' (idEstudio). Each method gets its own database service from LocalizadorAccesoDatos and sends
' parameterised SQL text. GuardarEtapasInicialmente creates the etapa rows from six-character menu
' ids under '0404', each with a fixed percentage of a total hour figure. GuardarRecursosTiempo
' then overwrites the percentage and hours of one row. The query methods read the rows back as
' DataSets and join them with menu descriptions, estimated duration, per-user responsibility
' shares and, in the PorId variant, the hours logged in AvanceAuditor.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.DsEtapa

Namespace audEjecutarAuditoria
Public Class audDaoRecursosTiempo

    ''' <summary>
    ''' Returns one row per etapa of the company and study, with its menu description, percentage,
    ''' hours and the estimated total hours.
    ''' </summary>
    Public Function ConsultarEtapas(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' right(idEtapa,2) keeps the last two characters, so '040403' becomes '03'.
        ' DuracionEstimadaAuditoria is matched on company and study only, so the same
        ' horasestimadas value repeats on every etapa row.
        sql = "SELECT DISTINCT " & _
        " idEtapa,right(idEtapa,2) as id,menu.descripcion,etapa.porcentaje,etapa.horas," & _
        " DuracionEstimadaAuditoria.horasestimadas FROM etapa" & _
        " LEFT JOIN menu ON etapa.idEtapa=menu.idMenu" & _
        " LEFT JOIN DuracionEstimadaAuditoria ON etapa.idempresa=DuracionEstimadaAuditoria.idEmpresa" & _
        " AND etapa.idEstudio=DuracionEstimadaAuditoria.idEstudio " & _
        " WHERE etapa.idempresa=@idEmpresa AND etapa.idEstudio=@idEstudio "

        Dim Args(1) As CmdParameter
        Dim DtsEtapas As New DataSet
        Args(0) = New CmdParameter("@idEmpresa", idEmpresa)
        Args(1) = New CmdParameter("@idEstudio", IdEstudio)
        db.ExecuteQuery(DtsEtapas, sql, CommandType.Text, Args)
        Return DtsEtapas
    End Function

    ''' <summary>
    ''' Lists, for each etapa, every user with a responsibility share and the hours that share
    ''' represents. A user id of 0 or a stage id of "0" removes that filter.
    ''' </summary>
    Public Function ConsultarRecursosTiempoAuditor(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdUsuario As Integer, ByVal idEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' AsignarResponsabilidad is joined on company and study only, not on etapa, so each
        ' assignment is paired with every etapa of the study. HorasporAuditor scales the etapa
        ' hours by the share: horas 40 with porcentaje 25 gives 10.00.
        sql = "SELECT DISTINCT etapa.idEtapa,right(etapa.idEtapa,2) as id,asignarresponsabilidad.porcentaje," & _
        "menu.descripcion, DuracionEstimadaAuditoria.horasestimadas,texto as nombreResponsabilidad  ,asignarresponsabilidad.idUsuario,usuario.nombreUsuario+' '+usuario.apellidoUsuario as auditor   ,(horas*asignarresponsabilidad.porcentaje)/100.00 as HorasporAuditor  " & _
        "          FROM etapa  " & _
        "LEFT JOIN menu ON etapa.idEtapa=menu.idMenu  " & _
        "             AND etapa.idEmpresa=@idEmpresa  " & _
        "             AND etapa.idEstudio=@idEstudio  " & _
        "LEFT JOIN AsignarResponsabilidad ON etapa.idEmpresa=AsignarResponsabilidad.idEmpresa                                " & _
        "                AND etapa.idEstudio=AsignarResponsabilidad.idEstudio " & _
        " LEFT JOIN duracionEstimadaAuditoria ON AsignarResponsabilidad.idEmpresa=duracionEstimadaAuditoria.idEmpresa  " & _
        "                         AND AsignarResponsabilidad.idEstudio=duracionEstimadaAuditoria.idEstudio" & _
        " LEFT JOIN usuario ON usuario.idUsuario= asignarresponsabilidad.idUsuario " & _
        " LEFT JOIN usuarioEstudio ON  usuario.idUsuario = usuarioEstudio.idUsuario " & _
        "              AND usuarioEstudio.idEmpresa=@idEmpresa " & _
        "              AND (usuarioEstudio.idEstudio=@idEstudio OR usuarioEstudio.idEstudio IS NULL) " & _
        " LEFT JOIN perfil ON  usuarioEstudio.idPerfil = perfil.idPerfil " & _
        " LEFT JOIN descripcionModificada ON  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " & _
        " WHERE asignarresponsabilidad.idUsuario=isnull(@idUsuario,asignarresponsabilidad.idUsuario) "

        ' isnull(@p, column) turns into column = column when the parameter is NULL, which matches
        ' every non-NULL value. Because the WHERE clause tests asignarresponsabilidad.idUsuario,
        ' etapas with no assignment drop out.
        sql = sql & " AND idEtapa=isnull(@idEtapa,idEtapa)"

        sql = sql & "               AND etapa.idEmpresa=@idEmpresa" & _
        "               AND etapa.idEstudio=@idEstudio "

        Dim args(3) As CmdParameter
        Dim dtsRecursosT As New DataSet
        args(0) = New CmdParameter("@idEmpresa", idEmpresa)
        args(1) = New CmdParameter("@idEstudio", IdEstudio)

        ' Zero is sent as DBNull, so the isnull test matches all users.
        If IdUsuario = 0 Then
            args(2) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            args(2) = New CmdParameter("@idUsuario", IdUsuario)
        End If

        ' The stage id is a string, and the literal "0" means every etapa.
        If idEtapa = "0" Then
            args(3) = New CmdParameter("@idEtapa", DBNull.Value)
        Else
            args(3) = New CmdParameter("@idEtapa", idEtapa)
        End If

        db.ExecuteQuery(dtsRecursosT, sql, CommandType.Text, args)
        Return dtsRecursosT
    End Function

    ''' <summary>
    ''' Builds on ConsultarRecursosTiempoAuditor and adds the hours each user logged per etapa from
    ''' AvanceAuditor, with the gap between planned and logged hours.
    ''' </summary>
    Public Function ConsultarRecursosTiempoAuditorPorId(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdUsuario As Integer, ByVal idEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' horasreales defaults to 0 when AvanceAuditor has no row. With 10 planned hours and 4
        ' logged, diferencia is 6 and porcentajediferencia is 4*100/10 = 40.00, cast to
        ' DECIMAL(10,2).
        sql = "SELECT DISTINCT etapa.idEtapa,right(etapa.idEtapa,2) as id,asignarresponsabilidad.porcentaje," & _
        "menu.descripcion, DuracionEstimadaAuditoria.horasestimadas,texto as nombreresponsabilidad  ,asignarresponsabilidad.idUsuario,usuario.nombreUsuario+' '+usuario.apellidoUsuario as auditor  ,(horas*asignarresponsabilidad.porcentaje)/100.00 as HorasporAuditor  ,ISNULL(horasreales,0) as horasreales   ,((horas*asignarresponsabilidad.porcentaje)/100.00)-(isnull(horasreales,0) ) as diferencia   ,CAST((((ISNULL(horasreales,0.00) *100.00)/((horas*asignarresponsabilidad.porcentaje)/100.00))) AS DECIMAL(10,2)) as porcentajediferencia  ,etapa.horas " & _
        "            FROM etapa " & _
        " LEFT JOIN menu ON etapa.idEtapa=menu.idMenu " & _
        " LEFT JOIN AsignarResponsabilidad ON etapa.idEmpresa=AsignarResponsabilidad.idEmpresa                                " & _
        "                AND etapa.idEstudio=AsignarResponsabilidad.idEstudio " & _
        " LEFT JOIN duracionEstimadaAuditoria ON AsignarResponsabilidad.idEmpresa=duracionEstimadaAuditoria.idEmpresa  " & _
        "                         AND AsignarResponsabilidad.idEstudio=duracionEstimadaAuditoria.idEstudio " & _
        "LEFT JOIN usuario ON usuario.idUsuario= asignarresponsabilidad.idUsuario " & _
        " LEFT JOIN usuarioEstudio ON  usuario.idUsuario = usuarioEstudio.idUsuario " & _
        "              AND usuarioEstudio.idEmpresa=@idEmpresa " & _
        "              AND (usuarioEstudio.idEstudio=@idEstudio OR usuarioEstudio.idEstudio IS NULL) " & _
        " LEFT JOIN perfil ON  usuarioEstudio.idPerfil = perfil.idPerfil " & _
        " LEFT JOIN descripcionModificada ON  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " & _
        " LEFT JOIN AvanceAuditor ON usuario.idUsuario= AvanceAuditor.idAuditor " & _
        "              AND AvanceAuditor.idEmpresa=@idEmpresa " & _
        "              AND AvanceAuditor.idEstudio=@idEstudio " & _
        "              AND AvanceAuditor.idEtapa=etapa.idEtapa " & _
        " WHERE asignarresponsabilidad.idUsuario=isnull(@idUsuario,asignarresponsabilidad.idUsuario) "

        ' The stage filter uses <= on the six-character string ids, so '040403' returns 040401
        ' through 040403. Rows whose planned hours (horas*porcentaje/100) are not above zero are
        ' excluded. That planned value is the denominator of porcentajediferencia.
        sql = sql & " AND etapa.idEtapa<=isnull(@idEtapa,etapa.idEtapa)  " & _
        " AND (horas*asignarresponsabilidad.porcentaje)/100.00 >0 " & _
        "                AND etapa.idEmpresa=@idEmpresa " & _
        "              AND etapa.idEstudio=@idEstudio "

        Dim args(3) As CmdParameter
        Dim dtsRecursosT As New DataSet
        args(0) = New CmdParameter("@idEmpresa", idEmpresa)
        args(1) = New CmdParameter("@idEstudio", IdEstudio)

        If IdUsuario = 0 Then
            args(2) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            args(2) = New CmdParameter("@idUsuario", IdUsuario)
        End If

        If idEtapa = "0" Then
            args(3) = New CmdParameter("@idEtapa", DBNull.Value)
        Else
            args(3) = New CmdParameter("@idEtapa", idEtapa)
        End If

        db.ExecuteQuery(dtsRecursosT, sql, CommandType.Text, args)
        Return dtsRecursosT
    End Function
    ''' <summary>
    ''' Writes porcentaje and Horas from a typed tblEtapaRow back to the etapa row with the same
    ''' etapa, company and study ids. It returns the count that ExecuteNonQuery reports, or -1 on
    ''' any exception.
    ''' </summary>
    Public Function GuardarRecursosTiempo(ByVal fila As tblEtapaRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "UPDATE Etapa SET porcentaje = @porcentaje, Horas = @Horas " & _
         "WHERE idEtapa = @idEtapa AND idEmpresa = @idEmpresa AND idEstudio = @idEstudio "
        Try

            Dim args(4) As CmdParameter
            args(0) = New CmdParameter("@porcentaje", fila.porcentaje)
            args(1) = New CmdParameter("@Horas", fila.Horas)
            args(2) = New CmdParameter("@idEtapa", fila.idEtapa)
            args(3) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            args(4) = New CmdParameter("@idEstudio", fila.idEstudio)
            Return db.ExecuteNonQuery(sql, CommandType.Text, args)

        Catch
            ' Every exception is collapsed into -1, so callers can tell failure from success only
            ' by this value.
            Return -1
        Finally
            ' The connection is closed whether the update succeeds or throws.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Seeds the etapa rows of a company and study from the menu table. horasRequeridas arrives as
    ''' text and is cast to FLOAT inside SQL, so a value SQL Server cannot cast makes the statement
    ''' fail and the method returns -1.
    ''' </summary>
    Public Function GuardarEtapasInicialmente(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal horasRequeridas As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' The RIGHT JOIN keeps every qualifying menu row, and DISTINCT collapses the duplicates
        ' produced when several etapa rows share that id, because no etapa column is selected. The
        ' fixed percentages add up to 100. With horasRequeridas '200', '040401' gets 20 and
        ' 200*20/100 = 40.00 hours. Ids outside the CASE get NULL.
        sql = " INSERT INTO etapa (idEtapa,nombreEtapa,idEmpresa,idEstudio,porcentaje,horas) " & _
              " SELECT DISTINCT idMenu,menu.descripcion,@idEmpresa,@idEstudio   " & _
              " , CASE idmenu " & _
              " WHEN '040401' then 20 " & _
              " WHEN '040402' then 15 " & _
              " WHEN '040403' then 15 " & _
              " WHEN '040404' then 10 " & _
              " WHEN '040405' then 10 " & _
              " WHEN '040406' then 15 " & _
              " WHEN '040407' then 15 " & _
              " WHEN '040408' then 0 " & _
              " END AS porcentaje " & _
              " ,CAST( " & _
              " ( CAST(@horasRequeridas AS FLOAT)*" & _
              " 	CASE idmenu" & _
              " 	WHEN '040401' then 20" & _
              " 	WHEN '040402' then 15" & _
              " 	WHEN '040403' then 15" & _
              " 	WHEN '040404' then 10" & _
              " 	WHEN '040405' then 10" & _
              " 	WHEN '040406' then 15" & _
              " 	WHEN '040407' then 15" & _
              " 	WHEN '040408' then 0" & _
              " 	END " & _
              " )/100.00 " & _
              " AS DECIMAL(12,2) " & _
              " ) AS horas " & _
              " FROM etapa " & _
              " RIGHT JOIN menu ON etapa.idEtapa=menu.idMenu " & _
              " WHERE Len(idmenu) = 6 and idMenu like '0404%'"
        Try
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args(1) = New CmdParameter("@idEstudio", idEstudio)
            args(2) = New CmdParameter("@horasRequeridas", horasRequeridas)
            ' Returns the number of inserted rows as reported by ExecuteNonQuery, one per distinct
            ' qualifying menu id.
            Return db.ExecuteNonQuery(sql, CommandType.Text, args)
        Catch
            Return -1
        Finally
            db.Close()
        End Try
    End Function

End Class
End Namespace
