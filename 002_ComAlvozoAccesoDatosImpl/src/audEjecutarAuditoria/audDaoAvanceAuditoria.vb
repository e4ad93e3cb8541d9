' Reads and writes the progress of a company's audit study: menu-state rows, actual hours per
' stage and per auditor, and per-stage progress figures. Every method gets its own IDataBase from
' LocalizadorAccesoDatos and passes company, study and, where needed, stage or auditor as named
' parameters. The query methods run one SELECT and merge its first table into the
' TblAvanceAuditoria table of a new DsAvanceAuditoria, so callers read all results through that
' typed table. The three Guardar methods each run one IF NOT EXISTS … INSERT … ELSE UPDATE batch,
' return the affected-row result or -1 after any exception, and close the connection in Finally.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria

    ''' <summary>
    ''' Has no fields, so no state is carried from one call to the next.
    ''' </summary>
    Public Class audDaoAvanceAuditoria

        ''' <summary>
        ''' Returns the MenuEstados rows of the two fixed options 04040301 and 04040302 that are
        ''' inactive for this study and company, as a DsAvanceAuditoria typed as DataSet. An empty
        ''' table means both options are active or have no row.
        ''' </summary>
        Public Function ConsultarEstadoOpcionesAuditoria(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32) As System.Data.DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Rows that AgregarItemsDeMenuFaltantes inserts carry activo 1, so they match here
            ' only after activo is changed to false.
            Dim sql As String = "  SELECT *  FROM MenuEstados  WHERE idEstudio=@idEstudio and idEmpresa=@idEmpresa  AND idMenu in ('04040301','04040302')  AND activo = 'false' "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(1) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            ' Merge copies the rows of the single result table into the typed table. With no
            ' matching rows the typed table is simply empty.
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria

        End Function
        ''' <summary>
        ''' Seeds MenuEstados with each menu entry whose idMenu starts with 0404 and that this
        ''' company's study still lacks, each with estado 'P' and activo 1. A second call with the
        ''' same ids inserts nothing, so it can be repeated before reading the menu states.
        ''' </summary>
        Public Function AgregarItemsDeMenuFaltantes(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32) As Integer

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' The NOT IN check filters by study and company, so only a menu row already stored for
            ' this company's study counts as present.
            Dim sql As String = "  INSERT INTO MenuEstados (idMenu,idEmpresa,idEstudio,estado,activo)  SELECT idMenu,@idEmpresa,@idEstudio,'P',1  FROM menu  WHERE idmenu  NOT IN (  " & vbTab & "SELECT idMenu  " & vbTab & "FROM  menuEstados  " & vbTab & "WHERE idEstudio= @idEstudio AND idEmpresa= @idEmpresa  )  AND idmenu LIKE '0404%' "

            Dim pm(1) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            Dim r As Integer
            ' The statement selects nothing back, so the value read through ExecuteScalar is not a
            ' count of inserted rows.
            r = db.ExecuteScalar(sql, CommandType.Text, pm)
            Return r

        End Function

        ''' <summary>
        ''' Returns the avanceauditoria rows (actual hours) of one stage. GuardarAvanceAuditoria
        ''' updates instead of inserting a second row, so at most one row per company, study and
        ''' stage comes from that path.
        ''' </summary>
        Public Function ConsultarAvanceporEtapa(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String) As DsAvanceAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "      SELECT *       FROM avanceauditoria       WHERE avanceauditoria.idEmpresa = @idEmpresa         AND avanceauditoria.idEstudio = @idEstudio        AND avanceauditoria.idEtapa=@idEtapa  "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(2) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            pm(2) = New CmdParameter("@idEtapa", idEtapa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria
        End Function

        ''' <summary>
        ''' Returns one auditor's AvanceAuditor rows for a stage, the rows written by
        ''' GuardarAvanceAuditores and GuardarAvanceAuditoresQueTienenPorcentajeResponsabilidadCero.
        ''' </summary>
        Public Function ConsultarAvancedeAuditores(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String, ByVal idAuditor As String) As DsAvanceAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "  SELECT * FROM AvanceAuditor  WHERE idEtapa= @idEtapa AND idEmpresa = @idEmpresa   AND idAuditor = @idAuditor   AND idEstudio = @IdEstudio  "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(3) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            pm(2) = New CmdParameter("@idEtapa", idEtapa)
            pm(3) = New CmdParameter("@idAuditor", idAuditor)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria
        End Function


        ''' <summary>
        ''' Builds the progress line of a single stage: estimate and weight from etapa, title from
        ''' menu, actual hours from avanceauditoria and the study's total estimate from
        ''' duracionEstimadaAuditoria. Example: etapa.horas 40, porcentaje 10, horasreales 20 and
        ''' HorasEstimadas 200 give porcentajehorasreales 20*10/40 = 5.00, diferencia 40-20 = 20 and
        ''' porcentajediferencia (40-20)*100/200 = 10.00. The id column is the last two characters
        ''' of idEtapa, so 04040302 gives 02.
        ''' </summary>
        Public Function ConsultarAvancedeAuditoriaporidEtapa(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String) As DsAvanceAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' With no saved hours the other derived columns fall back to 0, while diferencia reads
            ' the full estimate. Without a duration row porcentajediferencia is also
            ' 0. Once hours are saved, etapa.horas must not be 0 or the division raises an error.
            Dim sql As String = "  SELECT DISTINCT convert(varchar(6),RIGHT(etapa.idEtapa,2)) as id ,etapa.idEtapa,menu.descripcion,etapa.porcentaje,etapa.horas as horasEstimadas" & _
                                " ,ISNULL(avance.horasreales,0) AS horasreales,ISNULL(CONVERT(DECIMAL(10,2),(avance.horasreales*etapa.porcentaje)/etapa.horas) ,0) as porcentajehorasreales" & _
                                " ,ISNULL((etapa.horas-ISNULL(avance.horasreales,0)),0) as diferencia" & _
                                " ,ISNULL(CONVERT(DECIMAL(10,2),((etapa.horas-avance.horasreales)*100)/(duracionEstimadaAuditoria.HorasEstimadas)),0) as porcentajediferencia   FROM etapa" & _
                                " LEFT JOIN menu ON menu.idMenu=etapa.idEtapa " & _
                                " LEFT JOIN (  " & _
                               "     SELECT idEtapa,horasreales   " & _
                               "     FROM avanceauditoria  " & _
                               "     WHERE avanceauditoria.idEmpresa = @idEmpresa    " & _
                               "     AND avanceauditoria.idEstudio = @idEstudio " & _
                               " ) avance ON avance.idEtapa=etapa.idEtapa" & _
                               " LEFT JOIN duracionEstimadaAuditoria ON duracionEstimadaAuditoria.idEmpresa=@idEmpresa AND duracionEstimadaAuditoria.idEstudio=@idEstudio" & _
                               " WHERE etapa.idEtapa = @idEtapa and etapa.idEstudio=@idEstudio  and etapa.idEmpresa=@idEmpresa "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(2) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            pm(2) = New CmdParameter("@idEtapa", idEtapa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria
        End Function
        ''' <summary>
        ''' Returns the same columns as ConsultarAvancedeAuditoriaporidEtapa, but with one row for
        ''' every stage up to and including idEtapa, for a cumulative view. DECIMAL(18,2) takes the
        ''' place of DECIMAL(10,2), so larger percentage values fit without a conversion overflow.
        ''' </summary>
        Public Function ConsultarAvancedeAuditoria(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String) As DsAvanceAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' With ids of equal length such as 04040301 and 04040302, the <= filter keeps the
            ' given stage and all earlier ones.
            Dim sql As String = "  SELECT DISTINCT convert(varchar(6),RIGHT(etapa.idEtapa,2)) as id ,etapa.idEtapa,menu.descripcion,etapa.porcentaje,etapa.horas as horasEstimadas" & _
                                " ,ISNULL(avance.horasreales,0) AS horasreales,ISNULL(CONVERT(DECIMAL(18,2),(avance.horasreales*etapa.porcentaje)/etapa.horas) ,0) as porcentajehorasreales" & _
                                " ,ISNULL((etapa.horas-ISNULL(avance.horasreales,0)),0) as diferencia" & _
                                " ,ISNULL(CONVERT(DECIMAL(18,2),((etapa.horas-avance.horasreales)*100)/(duracionEstimadaAuditoria.HorasEstimadas)),0) as porcentajediferencia   FROM etapa" & _
                                " LEFT JOIN menu ON menu.idMenu=etapa.idEtapa " & _
                                " LEFT JOIN (  " & _
                               "     SELECT idEtapa,horasreales   " & _
                               "     FROM avanceauditoria  " & _
                               "     WHERE avanceauditoria.idEmpresa = @idEmpresa    " & _
                               "     AND avanceauditoria.idEstudio = @idEstudio " & _
                               " ) avance ON avance.idEtapa=etapa.idEtapa" & _
                               " LEFT JOIN duracionEstimadaAuditoria ON duracionEstimadaAuditoria.idEmpresa=@idEmpresa AND duracionEstimadaAuditoria.idEstudio=@idEstudio" & _
                               " WHERE etapa.idEtapa <= @idEtapa and etapa.idEstudio=@idEstudio  and etapa.idEmpresa=@idEmpresa "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(2) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            pm(2) = New CmdParameter("@idEtapa", idEtapa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria
        End Function

        ''' <summary>
        ''' Saves the actual hours of one stage from a typed row. The first save for a company,
        ''' study and stage inserts; later saves overwrite HorasReales.
        ''' </summary>
        Public Function GuardarAvanceAuditoria(ByVal fila As DsAvanceAuditoria.TblAvanceAuditoriaRow) As Int32

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = " IF NOT EXISTS (SELECT TOP 1 1 FROM AvanceAuditoria  WHERE idEtapa= @idEtapa AND idEmpresa = @idEmpresa   AND idEstudio = @IdEstudio )  INSERT INTO AvanceAuditoria  (idEmpresa, idEstudio, idEtapa, horasReales)  VALUES (@idEmpresa , @idEstudio , @idEtapa , @HorasReales )  ELSE  UPDATE AvanceAuditoria  SET HorasReales = @HorasReales  WHERE idEtapa = @idEtapa  AND idEmpresa = @idEmpresa  AND idEstudio = @IdEstudio "

            Try

                Dim pmDet(3) As CmdParameter

                pmDet(0) = New CmdParameter("@idEmpresa", fila.idEmpresa)
                pmDet(1) = New CmdParameter("@idEstudio", fila.idEstudio)
                pmDet(2) = New CmdParameter("@idEtapa", fila.idEtapa)
                pmDet(3) = New CmdParameter("@HorasReales", fila.horasReales)
                ' Any failure inside Try, including reading a null column from the typed row, is
                ' caught and returned as -1, so callers must check the result.
                Return db.ExecuteNonQuery(sql, CommandType.Text, pmDet)

            Catch

                Return -1

            Finally

                ' The return value is computed before Close runs, so the count survives closing.
                db.Close()

            End Try

        End Function
        ''' <summary>
        ''' Does the same upsert as GuardarAvanceAuditoria, on AvanceAuditor, with the auditor as an
        ''' extra key part, so each auditor keeps one hours figure per stage.
        ''' </summary>
        Public Function GuardarAvanceAuditores(ByVal fila As DsAvanceAuditoria.TblAvanceAuditoriaRow) As Int32

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = " IF NOT EXISTS (SELECT TOP 1 1 FROM AvanceAuditor  WHERE idEtapa= @idEtapa AND idEmpresa = @idEmpresa   AND idAuditor = @idAuditor   AND idEstudio = @IdEstudio )  INSERT INTO AvanceAuditor  (idEmpresa, idEstudio, idEtapa,idAuditor, horasReales)  VALUES (@idEmpresa , @idEstudio , @idEtapa ,@idAuditor , @HorasReales )  ELSE  UPDATE AvanceAuditor  SET HorasReales = @HorasReales  WHERE idEtapa = @idEtapa  AND idEmpresa = @idEmpresa  AND idAuditor = @idAuditor   AND idEstudio = @IdEstudio "

            Try

                Dim pmDet(4) As CmdParameter

                pmDet(0) = New CmdParameter("@idEmpresa", fila.idEmpresa)
                pmDet(1) = New CmdParameter("@idEstudio", fila.idEstudio)
                pmDet(2) = New CmdParameter("@idEtapa", fila.idEtapa)
                pmDet(3) = New CmdParameter("@HorasReales", fila.horasReales)
                ' idAuditor also comes from the typed row. A row without it fails inside Try and
                ' yields -1.
                pmDet(4) = New CmdParameter("@idAuditor", fila.idAuditor)
                Return db.ExecuteNonQuery(sql, CommandType.Text, pmDet)

            Catch

                Return -1

            Finally

                db.Close()

            End Try

        End Function

        ''' <summary>
        ''' Lists the users assigned to the study with Porcentaje 0, each paired with the requested
        ''' stage and zero hours in the shape of an AvanceAuditor row. idEtapa is only echoed back
        ''' and does not filter.
        ''' </summary>
        Public Function ConsultarAuditoresConResponsabilidadCero(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String) As DsAvanceAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "  SELECT idEmpresa, idEstudio,@idEtapa, idUsuario,0  FROM asignarresponsabilidad  WHERE idEstudio=@idEstudio  AND idEmpresa=@idEmpresa  AND Porcentaje=0 "
            Dim dsAvanceAuditoria As New DsAvanceAuditoria
            Dim ds As New DataSet
            Dim pm(2) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", IdEstudio)
            pm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            pm(2) = New CmdParameter("@idEtapa", idEtapa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            dsAvanceAuditoria.TblAvanceAuditoria.Merge(ds.Tables(0))
            Return dsAvanceAuditoria
        End Function

        ''' <summary>
        ''' Ensures a zero-hours AvanceAuditor row for one auditor and stage. With no row yet, it
        ''' inserts only if asignarresponsabilidad lists that user with Porcentaje 0 for the study;
        ''' otherwise nothing is inserted. With a row already present, HorasReales is reset to 0
        ''' whatever the user's percentage.
        ''' </summary>
        Public Function GuardarAvanceAuditoresQueTienenPorcentajeResponsabilidadCero(ByVal IdEmpresa As Int32, ByVal IdEstudio As Int32, ByVal idEtapa As String, ByVal idAuditor As Int32) As Int32

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = " IF NOT EXISTS (SELECT TOP 1 1 FROM avanceAuditor  WHERE idEtapa= @idEtapa AND idEmpresa = @idEmpresa   AND idAuditor = @idAuditor   AND idEstudio = @IdEstudio )  INSERT INTO AvanceAuditor  (idEmpresa, idEstudio, idEtapa,idAuditor, horasReales)  SELECT idEmpresa, idEstudio,@idEtapa, idUsuario,0  FROM asignarresponsabilidad  WHERE idEstudio=@idEstudio  AND idEmpresa=@idEmpresa  AND Porcentaje=0  AND idUsuario= @idAuditor  ELSE  UPDATE AvanceAuditor  SET HorasReales = 0  WHERE idEtapa = @idEtapa  AND idEmpresa = @idEmpresa  AND idAuditor = @idAuditor   AND idEstudio = @IdEstudio "

            Try

                Dim pmDet(3) As CmdParameter

                pmDet(0) = New CmdParameter("@idEmpresa", IdEmpresa)
                pmDet(1) = New CmdParameter("@idEstudio", IdEstudio)
                pmDet(2) = New CmdParameter("@idEtapa", idEtapa)
                pmDet(3) = New CmdParameter("@idAuditor", idAuditor)
                Return db.ExecuteNonQuery(sql, CommandType.Text, pmDet)

            Catch

                Return -1

            Finally

                db.Close()

            End Try

        End Function

    End Class

End Namespace
