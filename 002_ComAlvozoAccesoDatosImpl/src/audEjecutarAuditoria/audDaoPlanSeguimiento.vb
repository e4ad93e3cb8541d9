' Reads and writes the follow-up plan rows of an audit study, and the users who can act on them,
' through the IDataBase service that LocalizadorAccesoDatos returns. Each method builds a T-SQL
' string and binds its values as named cmdParameter objects. It runs that string with ExecuteQuery
' into a DataSet, or with ExecuteNonQuery for the single write. GuardarresponsablesPlanEjecucion
' keeps one PlanResponsablesSeguimiento row per recommendation, study, responsibility type and
' follow-up type, and ConsultarEncargadosImplantarRecomendacion reads that row back by the same
' four values. The report methods select rows of one responsibility type and join the 'AA', 'RS'
' or 'RI' rows of the same recommendation as extra columns, showing a 01/01/1900 commitment date
' as NULL.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
    Partial Public Class audDaoPlanSeguimiento

        'RF-AUD-075
        Public Function consultarEstadoPlaneacionparaInactivar(ByVal idMenu As String, ByVal idEstudio As Integer)

            ' Reads the menuestados rows for one study and one menu. The function declares no
            ' return type, so the caller receives the DataSet typed as Object and must cast it to
            ' use it as a DataSet.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' Both filter values reach the server only as the @idEstudio and @id parameters, never
            ' as text spliced into the statement.
            sql = "  SELECT idmenu,idEmpresa,idEstudio,estado,activo " & _
                " FROM menuestados " & _
                " WHERE idEstudio=@idEstudio " & _
                " AND idMenu=@id "


            Dim dsMenuOpcion As New Data.DataSet
            ' In VB, params(1) declares two slots, indices 0 and 1, one for each placeholder in
            ' the query.
            Dim params(1) As cmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@id", idMenu)
            db.ExecuteQuery(dsMenuOpcion, sql, CommandType.Text, params)

            ' The object returned is always the DataSet created above and is never Nothing,
            ' whatever the query finds.
            Return dsMenuOpcion


        End Function

        'TAREA PERFIL DE AUDITORIA-AGREGAR-AUDITOR-VISTA GENERAL
        Public Function ConsultarAuditorporIdEmpresa(ByVal idEmpresa As Integer) As DsUsuario

            ' Lists the distinct users linked through UsuarioEstudio to one company with a profile
            ' id of 16, 17, 18 or 19. It adds the company name, the profile text and name plus
            ' surname, and returns them in the typed DsUsuario table.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' UsuarioEstudio is LEFT JOINed, but the WHERE test on UsuarioEstudio.idEmpresa drops
            ' every user without a matching UsuarioEstudio row. The INNER JOIN on
            ' DescripcionModificada drops profiles without a description. DISTINCT removes only
            ' identical rows, so a user holding two qualifying profiles in the company appears
            ' twice. ISNULL gives '' when no Empresa row matches. A NULL surname makes
            ' nombreCompletoUsuario NULL, since name, space and surname are concatenated; name A
            ' and surname B give 'A B'.
            sql = "SELECT DISTINCT Usuario.*, ISNULL(Empresa.nombreEmpresa,'') nombreEmpresa, DescripcionModificada.texto AS nombrePerfil, Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario" & _
                " FROM Usuario" & _
                    " LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                    " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa" & _
                    " LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                    " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                    " WHERE UsuarioEstudio.idEmpresa = @idEmpresa " & _
                    " AND usuarioEstudio.idPerfil IN (16,17, 18,19) "


            Dim dsUsuario As New DsUsuario
            Dim dsUsuarioAux As New Data.DataSet
            ' A one-slot array, since the query has the single @idEmpresa placeholder.
            Dim params(0) As cmdParameter
            params(0) = New cmdParameter("@idEmpresa", idEmpresa)
            ' Results land first in an untyped DataSet, and only its first table is used below.
            db.ExecuteQuery(dsUsuarioAux, sql, CommandType.Text, params)
            ' DataTable.Merge matches columns by name and, under its default schema handling, adds
            ' any result column that TblUsuario does not define. Renaming an alias in the SQL
            ' therefore changes which TblUsuario column receives the value.
            dsUsuario.TblUsuario.Merge(dsUsuarioAux.Tables(0))

            Return dsUsuario

        End Function

        'TAREA CT_RED-PLA_SEG_VG_Usuario-Para-Firma
        Public Function ConsultarUsuariosFirmaporEmpresa(ByVal idEmpresa As Integer, Optional ByVal idUsuario As String = "", Optional ByVal Nombre As String = "") As DsUsuario

            ' Uses the same company and profile filter as ConsultarAuditorporIdEmpresa, narrowed
            ' on request to one user id, a name fragment, or both. An empty string for either
            ' optional argument means that filter is not applied.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' Here name plus surname is aliased nombreUsuario, and nombreCompletoUsuario is built
            ' as id, ' - ', name, space and surname. For idUsuario 42, name A and surname B it
            ' reads '42 - A B'. CONVERT to VARCHAR lets the id be joined with the text columns.
            sql = "SELECT DISTINCT Usuario.*, ISNULL(Empresa.nombreEmpresa,'') nombreEmpresa, DescripcionModificada.texto AS nombrePerfil, Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreUsuario " & _
                " ,(CONVERT(VARCHAR, Usuario.idUsuario) + ' - ' + Usuario.nombreUsuario + ' ' + apellidoUsuario) nombreCompletoUsuario" & _
                " FROM Usuario" & _
                    " LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                    " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa" & _
                    " LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                    " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                    " WHERE UsuarioEstudio.idEmpresa = @idEmpresa " & _
                    " AND usuarioEstudio.idPerfil IN (16,17, 18,19) "

            ' Each optional filter adds its condition here and its parameter below under the same
            ' test, so placeholders and parameters always match. Changing one test without the
            ' other leaves a placeholder unbound or a parameter unused.
            If (idUsuario <> "") Then
                sql = sql & " AND Usuario.idUsuario= @idUsuario"
            End If
            If (Nombre <> "") Then
                ' Matches a substring of name, space and surname. The wildcards are added on the
                ' server around the parameter, so %, _ or [ typed in Nombre keep their LIKE
                ' meaning. Whether case matters depends on the column collation.
                sql = sql & " AND Usuario.nombreUsuario + ' ' + apellidoUsuario like '%' + @Nombre + '%' "
            End If



            Dim dsUsuario As New DsUsuario
            Dim dsUsuarioAux As New Data.DataSet
            ' A List is used because the parameter count varies from one to three. ToArray then
            ' gives ExecuteQuery the same array shape that the fixed-size methods pass.
            Dim params As New List(Of cmdParameter)
            params.Add(New cmdParameter("@idEmpresa", idEmpresa))
            If (idUsuario <> "") Then
                params.Add(New cmdParameter("@idUsuario", idUsuario))
            End If
            If (Nombre <> "") Then
                params.Add(New cmdParameter("@Nombre", Nombre))
            End If
            db.ExecuteQuery(dsUsuarioAux, sql, CommandType.Text, params.ToArray())
            ' As in ConsultarAuditorporIdEmpresa, Merge copies the first result table into
            ' TblUsuario by column name.
            dsUsuario.TblUsuario.Merge(dsUsuarioAux.Tables(0))

            Return dsUsuario

        End Function

    End Class
End Namespace


#Region "Reportes-PlanSeguimiento"
Namespace audEjecutarAuditoria
    Partial Public Class audDaoPlanSeguimiento

        'Metodo que retorna el plan de seguimiento de una auditoria 
        Public Function ReporteAuditorAsignadoVenceTreintadias(ByVal IdEstudio As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            ' Builds the auditor report for one study. It returns plan rows of the given
            ' responsibility and follow-up type whose commitment date is before now plus 30 days.
            ' Each row carries the auditor's name and profile and the commitment dates of the
            ' supervising ('RS') and implementing ('RI') rows of the same recommendation.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Each CASE turns a commitment date equal to 01/01/1900 into NULL and passes any other
            ' date through, so that value shows as an empty date. The same mapping recurs in every
            ' report below.
            Dim sql As String
            ' GETDATE()+30 adds 30 days to the current date and time, so a run on 10 March at
            ' 09:00 keeps dates before 9 April at 09:00. Past dates pass too, including
            ' 1900-01-01, even though the CASE shows it as NULL. The RS and RI subqueries match on
            ' idRecomendacion and TipoSeguimiento only, not on idEstudio. With DISTINCT, ORDER BY
            ' may use only selected expressions, so FechaCompromiso there is the alias of the
            ' implementer's mapped date, not the auditor row's date.
            sql = "  SELECT DISTINCT PlanResponsablesSeguimiento.idRecomendacion,RecomendacionesHallazgosAuditoria.descripcion, " & _
                    "   PlanResponsablesSeguimiento.idAuditor, " & _
                    "   Usuario.nombreUsuario, " & _
                    "   CASE  PlanResponsablesSeguimiento.FechaCompromiso  " & _
                    "   	WHEN '01/01/1900' THEN NULL " & _
                    "   	ELSE  PlanResponsablesSeguimiento.FechaCompromiso  " & _
                    "   	END AS FechaCompromisoAuditorAsignado, " & _
                    "     CASE  ResponsableSupervisar.FechaCompromiso " & _
                    "   	WHEN '01/01/1900' THEN NULL " & _
                    "   	ELSE  ResponsableSupervisar.FechaCompromiso " & _
                    "   	END AS FechaCompromisoSupervisar, " & _
                    "     CASE  ResponsableImplementar.FechaCompromiso " & _
                    "   	WHEN '01/01/1900' THEN NULL " & _
                    "   	ELSE  ResponsableImplementar.FechaCompromiso " & _
                    "   	END AS FechaCompromiso  , " & _
                    "    UsuarioEstudio.idPerfil,DescripcionModificada.texto AS nombrePerfil " & _
                    "   FROM PlanResponsablesSeguimiento " & _
                    "       INNER JOIN Usuario ON Usuario.idUsuario=PlanResponsablesSeguimiento.idAuditor " & _
                    "       INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion " & _
                    "    LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario " & _
                    "   LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa " & _
                    "    LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil " & _
                    "    INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil " & _
                    "      LEFT JOIN (   " & _
                    "              SELECT idRecomendacion,FechaCompromiso,idFuncionario  " & _
                    "  			 FROM PlanResponsablesSeguimiento  " & _
                    "  			 WHERE TipoResponsabilidad='RS' " & _
                    "   			   AND TipoSeguimiento=@TipoSeguimiento     " & _
                    "         ) ResponsableSupervisar ON ResponsableSupervisar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion  " & _
                    "     LEFT JOIN (   " & _
                    "              SELECT idRecomendacion,FechaCompromiso,idFuncionario  " & _
                    "  			 FROM PlanResponsablesSeguimiento  " & _
                    "  			 WHERE TipoResponsabilidad='RI' " & _
                    "   			   AND TipoSeguimiento=@TipoSeguimiento     " & _
                    "         ) ResponsableImplementar ON ResponsableImplementar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion  " & _
                    "     WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio " & _
                    "       AND TipoSeguimiento = @TipoSeguimiento " & _
                    "       AND TipoResponsabilidad=@TipoResponsabilidad " & _
                    "       AND PlanResponsablesSeguimiento.FechaCompromiso < GETDATE()+30 " & _
                    "       ORDER BY  FechaCompromiso ,PlanResponsablesSeguimiento.idAuditor "
            Dim Ds As New Data.DataSet
            ' @TipoSeguimiento appears three times in the text but is bound once; a SQL Server
            ' named parameter serves every occurrence of its name.
            Dim params(2) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            ' The DataSet returned is the one created above and holds the query's single table,
            ' which may be empty.
            Return Ds
        End Function
        'Metodo que retorna el plan de seguimiento de una auditoria 
        Public Function ReportePlanMejoramientoSeguimiento(ByVal IdEstudio As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            ' Builds the improvement-plan report with no date-window filter. For each plan row of
            ' the given responsibility and follow-up type in the study, it shows the threat,
            ' recommendation, area and implementer's position, each as 'id - text'. It adds the
            ' assigned auditor's ('AA') profile and the supervisor's ('RS') position, each with
            ' its mapped commitment date.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The main row reaches Amenaza through RecomendacionesHallazgosAuditoria,
            ' HallazgosAuditoria and EstudioAmenaza by INNER JOINs, so a plan row with a missing
            ' link, or a NULL idFuncionario or idArea, is left out. The AA and RS rows are LEFT
            ' JOINed, so a recommendation without them still appears. A NULL on either side of an
            ' 'id - text' concatenation makes the whole value NULL. FechaCompromiso in ORDER BY is
            ' the main row's own selected date.
            sql = "    SELECT DISTINCT (CONVERT(VARCHAR, Amenaza.idAmenaza) + ' - ' + Amenaza.descripcionAmenaza) AS Amenaza ,Amenaza.idAmenaza, " & _
                    "    (CONVERT(VARCHAR, PlanResponsablesSeguimiento.idRecomendacion) + ' - ' + RecomendacionesHallazgosAuditoria.descripcion) AS Recomendacion , " & _
                    "   (CONVERT(VARCHAR, PlanResponsablesSeguimiento.idArea) + ' - ' + Areaorganizacional.nombreArea) AS Area , PlanResponsablesSeguimiento.idArea, " & _
                    "   (CONVERT(VARCHAR, Funcionario.idCargo) + ' - ' + Cargo.descripcionCargo) AS CargoResponsableImplementar , " & _
                    "     PlanResponsablesSeguimiento.FechaCompromiso , " & _
                    "    (CONVERT(VARCHAR, AuditorAsignado.idPerfil) + ' - ' + AuditorAsignado.nombrePerfil) AS CargoResponsableSeguimiento , " & _
                    "     CASE  AuditorAsignado.FechaCompromiso " & _
                    "   	WHEN '01/01/1900' THEN NULL " & _
                    "   	ELSE  AuditorAsignado.FechaCompromiso " & _
                    "   	END AS FechaCompromisoAuditorAsignado, " & _
                    "     (CONVERT(VARCHAR, ResponsableSupervisar.idCargo) + ' - ' + ResponsableSupervisar.nombreCargo) AS CargoResponsableSupervisar , " & _
                    "  	CASE ResponsableSupervisar.Fechacompromiso " & _
                    "   	WHEN '01/01/1900' THEN NULL " & _
                    "   	ELSE ResponsableSupervisar.Fechacompromiso " & _
                    "   	END " & _
                    "    	AS FechaCompromisoSupervisar " & _
                    "     FROM PlanResponsablesSeguimiento " & _
                    "      INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario " & _
                    "       INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea " & _
                    "       INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion " & _
                    "    INNER JOIN HallazgosAuditoria ON " & _
                    "   HallazgosAuditoria.idHallazgo=RecomendacionesHallazgosAuditoria.idHallazgo " & _
                    "   INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudioamenaza=HallazgosAuditoria.idEstudioAmenaza " & _
                    "   INNER JOIN Amenaza ON Amenaza.idAmenaza=EstudioAmenaza.idAmenaza " & _
                    "   INNER JOIN Cargo on Cargo.idCargo=Funcionario.idCargo " & _
                    "   LEFT JOIN (   " & _
                    "              SELECT idRecomendacion,FechaCompromiso,idAuditor  ,Usuario.nombreUsuario,UsuarioEstudio.idPerfil,DescripcionModificada.texto AS nombrePerfil  " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "               INNER JOIN Usuario ON Usuario.idUsuario=PlanResponsablesSeguimiento.idAuditor " & _
                    "              LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario " & _
                    "             LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa " & _
                    "              LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil " & _
                    "              INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil  " & _
                    "			 WHERE TipoResponsabilidad='AA' " & _
                    "   			   AND TipoSeguimiento=@TipoSeguimiento " & _
                    "             ) AuditorAsignado ON AuditorAsignado.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "     LEFT JOIN (   " & _
                    "              SELECT idRecomendacion,FechaCompromiso,PlanResponsablesSeguimiento.idFuncionario,Funcionario.idCargo ,Cargo.nombreCargo   " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "               INNER JOIN Funcionario on Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario " & _
                    "             INNER JOIN Cargo on Cargo.idCargo=Funcionario.idCargo  " & _
                    "			 WHERE TipoResponsabilidad='RS' " & _
                    "   			   AND TipoSeguimiento=@TipoSeguimiento " & _
                    "             ) ResponsableSupervisar ON ResponsableSupervisar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "     WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio " & _
                    "       AND TipoSeguimiento = @TipoSeguimiento " & _
                    "       AND TipoResponsabilidad=@TipoResponsabilidad " & _
                    "       ORDER BY FechaCompromiso,PlanResponsablesSeguimiento.idArea  "

            Dim Ds As New Data.DataSet
            ' Same three parameters as the other reports; both subqueries reuse @TipoSeguimiento.
            Dim params(2) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            Return Ds
        End Function
        ''' <summary>
        ''' Implementer report grouped by position. It returns plan rows of the given responsibility
        ''' and follow-up type in the study whose commitment date is before now plus 30 days. Each
        ''' row carries position, official, and the mapped commitment dates of the AA and RS rows of
        ''' the same recommendation, ordered by date, position id and official.
        ''' </summary>
        Public Function ReporteCargosEncargadosImplantarRecomendacionVenceTreintadias(ByVal IdEstudio As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Areaorganizacional is INNER JOINed though none of its columns is selected, so it
            ' only removes plan rows whose idArea is NULL or has no area. The 30-day test and the
            ' first ORDER BY key both use the main row's own date. As in the report above, the
            ' subqueries match on recommendation and follow-up type only.
            sql = "   SELECT  DISTINCT  PlanResponsablesSeguimiento.idRecomendacion,RecomendacionesHallazgosAuditoria.descripcion, " & _
                    "    Cargo.idCargo,Cargo.NombreCargo, " & _
                    "    PlanResponsablesSeguimiento.idFuncionario, " & _
                    "     Funcionario.nombreFuncionario,PlanResponsablesSeguimiento.FechaCompromiso, " & _
                    "      " & _
                    "CASE  AuditorAsignado.FechaCompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE  AuditorAsignado.FechaCompromiso " & _
                    "	END AS FechaCompromisoAuditorAsignado, " & _
                    "	CASE ResponsableSupervisar.Fechacompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE ResponsableSupervisar.Fechacompromiso " & _
                    "	END  " & _
                    "	AS FechaCompromisoSupervisar " & _
                    "  FROM PlanResponsablesSeguimiento   " & _
                    "  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario   " & _
                    "  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea   " & _
                    "  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion   " & _
                    "  INNER JOIN Cargo ON Cargo.idCargo=Funcionario.idCargo   " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idAuditor " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='AA' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) AuditorAsignado ON AuditorAsignado.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idFuncionario " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='RS' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) ResponsableSupervisar ON ResponsableSupervisar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "   WHERE idEstudio=@idEstudio " & _
                    "    AND TipoSeguimiento = @TipoSeguimiento " & _
                    "    AND TipoResponsabilidad=@TipoResponsabilidad " & _
                    "    AND PlanResponsablesSeguimiento.FechaCompromiso < GETDATE()+30 " & _
                    "    ORDER BY PlanResponsablesSeguimiento.FechaCompromiso ,Cargo.idCargo,PlanResponsablesSeguimiento.idFuncionario "
            Dim Ds As New Data.DataSet
            Dim params(2) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            Return Ds
        End Function

        ''' <summary>
        ''' Same filters and 30-day window as
        ''' ReporteCargosEncargadosImplantarRecomendacionVenceTreintadias. It shows area id and name
        ''' with the position name instead of the position id, and sorts by date, area and official.
        ''' </summary>
        Public Function ReporteEncargadosImplantarRecomendacionVenceTreintadias(ByVal IdEstudio As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The AA and RS dates carry distinct aliases, so FechaCompromiso in ORDER BY can only
            ' mean the main row's selected date.
            sql = "   SELECT  DISTINCT  PlanResponsablesSeguimiento.idRecomendacion,RecomendacionesHallazgosAuditoria.descripcion,  " & _
                    " PlanResponsablesSeguimiento.idArea, Cargo.NombreCargo,   " & _
                    "  Areaorganizacional.nombreArea,PlanResponsablesSeguimiento.idFuncionario,   " & _
                    "  Funcionario.nombreFuncionario,PlanResponsablesSeguimiento.FechaCompromiso ,   " & _
                    "  CASE  AuditorAsignado.FechaCompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE  AuditorAsignado.FechaCompromiso " & _
                    "	END AS FechaCompromisoAuditorAsignado, " & _
                    "	CASE ResponsableSupervisar.Fechacompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE ResponsableSupervisar.Fechacompromiso " & _
                    "	END  " & _
                    "	AS FechaCompromisoSupervisar " & _
                    "  FROM PlanResponsablesSeguimiento   " & _
                    "  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario   " & _
                    "  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea   " & _
                    "  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion " & _
                    "   INNER JOIN Cargo ON Cargo.idCargo=Funcionario.idCargo " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idAuditor " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='AA' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) AuditorAsignado ON AuditorAsignado.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idFuncionario " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='RS' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) ResponsableSupervisar ON ResponsableSupervisar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "   WHERE idEstudio=@idEstudio " & _
                    "    AND TipoSeguimiento = @TipoSeguimiento " & _
                    "    AND TipoResponsabilidad=@TipoResponsabilidad " & _
                    "    AND PlanResponsablesSeguimiento.FechaCompromiso < GETDATE()+30 " & _
                    "    ORDER BY FechaCompromiso ,PlanResponsablesSeguimiento.idArea,PlanResponsablesSeguimiento.idFuncionario "
            Dim Ds As New Data.DataSet
            Dim params(2) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            Return Ds
        End Function

        ''' <summary>
        ''' Same columns, joins and order as
        ''' ReporteEncargadosImplantarRecomendacionVenceTreintadias, but without the 30-day test, so
        ''' every matching plan row of the study is returned whatever its commitment date.
        ''' </summary>
        Public Function ReporteEncargadosImplantarRecomendacion(ByVal IdEstudio As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Cargo's join condition is written with its sides swapped, which matches the same
            ' rows as in the other reports.
            sql = "   SELECT  DISTINCT  PlanResponsablesSeguimiento.idRecomendacion,RecomendacionesHallazgosAuditoria.descripcion,  " & _
                    "  PlanResponsablesSeguimiento.idArea, Cargo.nombreCargo,  " & _
                    "  Areaorganizacional.nombreArea,PlanResponsablesSeguimiento.idFuncionario,   " & _
                    "  Funcionario.nombreFuncionario,PlanResponsablesSeguimiento.FechaCompromiso ,   " & _
                    "  CASE  AuditorAsignado.FechaCompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE  AuditorAsignado.FechaCompromiso " & _
                    "	END AS FechaCompromisoAuditorAsignado, " & _
                    "	CASE ResponsableSupervisar.Fechacompromiso " & _
                    "	WHEN '01/01/1900' THEN NULL " & _
                    "	ELSE ResponsableSupervisar.Fechacompromiso " & _
                    "	END  " & _
                    "	AS FechaCompromisoSupervisar " & _
                    "  FROM PlanResponsablesSeguimiento   " & _
                    "  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario   " & _
                    "  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea   " & _
                    "  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion  " & _
                    "   INNER JOIN Cargo ON Funcionario.idCargo=Cargo.idCargo " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idAuditor " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='AA' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) AuditorAsignado ON AuditorAsignado.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "  LEFT JOIN (  " & _
                    "            SELECT idRecomendacion,FechaCompromiso,idFuncionario " & _
                    "			 FROM PlanResponsablesSeguimiento " & _
                    "			 WHERE TipoResponsabilidad='RS' " & _
                    "			   AND TipoSeguimiento=@TipoSeguimiento  " & _
                    "           ) ResponsableSupervisar ON ResponsableSupervisar.idRecomendacion =PlanResponsablesSeguimiento.idRecomendacion " & _
                    "  WHERE idEstudio=@idEstudio " & _
                    "    AND TipoSeguimiento = @TipoSeguimiento " & _
                    "    AND TipoResponsabilidad=@TipoResponsabilidad " & _
                    "    ORDER BY FechaCompromiso,PlanResponsablesSeguimiento.idArea,PlanResponsablesSeguimiento.idFuncionario "
            Dim Ds As New Data.DataSet
            Dim params(2) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            Return Ds
        End Function

#End Region
#Region "Funciones que permite Guardar Los Responsables y Fecha de Compromiso de las Recomendaciones del Plan de Seguimiento"
        'Funcion que permite Guardar Los Responsables y Fecha de Compromiso de las Recomendaciones del Plan de Seguimiento
        'ACT-IMP-PS-VG-RI-Guardar
        Public Function GuardarresponsablesPlanEjecucion(ByVal idEstudio As Integer, ByVal idRecomendacion As Integer, ByVal idArea As Integer, ByVal idFuncionario As Integer, ByVal idAuditor As Integer, ByVal fechaCompromiso As Date, ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String) As Integer

            ' Saves the responsible parties and commitment date of one recommendation. It inserts
            ' a PlanResponsablesSeguimiento row when none exists for the study, recommendation,
            ' responsibility type and follow-up type. Otherwise it updates that row's area,
            ' official, auditor and date. It returns ExecuteNonQuery's value, or -1 when anything
            ' throws.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' The existence test and the INSERT or UPDATE travel as one batch in a single
            ' ExecuteNonQuery call. The UPDATE never touches the four key columns, so a different
            ' responsibility or follow-up type always lands in a separate row.
            sql = " IF NOT EXISTS ( " & _
                    " SELECT TOP 1 1 " & _
                    " FROM PlanResponsablesSeguimiento " & _
                    " WHERE  idRecomendacion = @idRecomendacion " & _
                    " AND idEstudio=@idEstudio AND TipoResponsabilidad= @TipoResponsabilidad AND TipoSeguimiento= @TipoSeguimiento  " & _
                    " ) " & _
                    " INSERT INTO PlanResponsablesSeguimiento (idEstudio, idRecomendacion, idArea, " & _
                    "                                          idFuncionario, idAuditor, fechaCompromiso, TipoResponsabilidad, TipoSeguimiento) " & _
                    " VALUES (@idEstudio,@idRecomendacion,@idArea,@idFuncionario,@idAuditor,@fechaCompromiso,@TipoResponsabilidad,@TipoSeguimiento) " & _
                    " ELSE " & _
                    " UPDATE PlanResponsablesSeguimiento " & _
                    " SET idArea = @idArea " & _
                    " ,idFuncionario = @idFuncionario " & _
                    " ,idAuditor=@idAuditor " & _
                    " ,fechaCompromiso=@fechaCompromiso " & _
                    " WHERE  idRecomendacion = @idRecomendacion " & _
                    " AND idEstudio=@idEstudio AND TipoResponsabilidad= @TipoResponsabilidad AND TipoSeguimiento= @TipoSeguimiento " & _
                    " "

            ' Any exception while binding or running the batch is caught and reduced to -1.
            ' Finally closes the database service on both paths, including after a successful
            ' Return has been evaluated.
            Try

                Dim params(7) As CmdParameter
                params(0) = New CmdParameter("@idEstudio ", idEstudio)
                params(1) = New CmdParameter("@idRecomendacion", idRecomendacion)
                ' A zero id means none: an idArea, idFuncionario or idAuditor of 0 is stored as
                ' NULL. For example, idAuditor 0 with idFuncionario 15 writes a row with a NULL
                ' auditor. Rows with NULL ids are dropped by reports that INNER JOIN on them:
                ' Usuario in the auditor report, Funcionario and Areaorganizacional in the others.
                If idArea = 0 Then
                    params(2) = New CmdParameter("@idArea", DBNull.Value)
                Else
                    params(2) = New CmdParameter("@idArea", idArea)
                End If
                If idFuncionario = 0 Then
                    params(3) = New CmdParameter("@idFuncionario", DBNull.Value)
                Else
                    params(3) = New CmdParameter("@idFuncionario", idFuncionario)
                End If
                If idAuditor = 0 Then
                    params(4) = New CmdParameter("@idAuditor", DBNull.Value)
                Else
                    params(4) = New CmdParameter("@idAuditor", idAuditor)
                End If
                ' The commitment date is sent exactly as given, with no zero-to-NULL rule; the
                ' reports are what show 01/01/1900 as NULL.
                params(5) = New CmdParameter("@fechaCompromiso", fechaCompromiso)
                params(6) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
                params(7) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
                Return db.ExecuteNonQuery(sql, CommandType.Text, params)

            Catch ex As Exception
                ' -1 is the only failure signal the caller gets; the exception itself is
                ' discarded.
                Return -1
            Finally
                db.Close()
            End Try

        End Function
#End Region
#Region "Consulta Encargados de Implantar la Recomendacion-Formulario Planear Plan de Ejecución"
        ''' <summary>
        ''' Reads the plan rows of one recommendation in a study for one responsibility and
        ''' follow-up type. These are the four values GuardarresponsablesPlanEjecucion uses to
        ''' choose insert or update, so this returns what that method wrote. The LEFT JOIN keeps
        ''' rows whose idFuncionario is NULL and gives them a NULL idCargo; the reports' INNER JOINs
        ''' would drop them.
        ''' </summary>
        Public Function ConsultarEncargadosImplantarRecomendacion(ByVal IdEstudio As String, ByVal idRecomendacion As String, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            sql = "  SELECT idPlanResponsableSeguimiento,idEstudio,idRecomendacion,idArea,        " & _
                    " PlanResponsablesSeguimiento.idFuncionario,idAuditor,fechaCompromiso,TipoResponsabilidad,TipoSeguimiento,    " & _
                    "    idCargo " & _
                    " FROM PlanResponsablesSeguimiento " & _
                    " LEFT JOIN Funcionario ON PlanResponsablesSeguimiento.idFuncionario=Funcionario.idFuncionario " & _
                    " WHERE TipoResponsabilidad=@TipoResponsabilidad " & _
                    " AND TipoSeguimiento=@TipoSeguimiento " & _
                    " AND idEstudio=@idEstudio " & _
                    " AND idRecomendacion=@idRecomendacion "
            Dim Ds As New DataSet
            ' Four slots, one per placeholder; every value, including the ids, is bound as the
            ' String the caller passes.
            Dim params(3) As cmdParameter
            params(0) = New cmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
            params(1) = New cmdParameter("@TipoSeguimiento", TipoSeguimiento)
            params(2) = New cmdParameter("@idEstudio", IdEstudio)
            params(3) = New cmdParameter("@idRecomendacion", idRecomendacion)
            db.ExecuteQuery(Ds, sql, CommandType.Text, params)
            Return Ds
        End Function


#End Region
    End Class
End Namespace
