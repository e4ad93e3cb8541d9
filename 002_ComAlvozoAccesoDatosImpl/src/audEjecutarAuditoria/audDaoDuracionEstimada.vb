' Reads and stores the estimated duration of a company's audit study (start date, end date, hours)
' in DuracionEstimadaAuditoria, one row per company and study. InsertarDuracionEstimada writes
' values given directly and overwrites any existing row. InsertarDuracionEstimadaDePlaneacion
' copies values from the planning data only when no row exists yet, so it never replaces a saved
' entry. Both writers return the affected-row result or -1 after an exception and close the
' connection afterwards; ConsultarHorasEstimadas returns the stored row.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria

    Public Class audDaoDuracionEstimada

        Public Function ConsultarHorasEstimadas(ByVal idEmpresa As Int32, ByVal IdEstudio As Int32) As DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "SELECT fechainicial,fechafinal,horasestimadas FROM DuracionEstimadaAuditoria WHERE idempresa=@idEmpresa AND idEstudio=@idAuditoria "
            Dim ds As New DataSet
            Dim pm(1) As CmdParameter


            pm(0) = New CmdParameter("@idEmpresa", idEmpresa)
            pm(1) = New CmdParameter("@idAuditoria", IdEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            Return ds
        End Function


        ''' <summary>
        ''' Upserts keyed on company and study. horasEstimadas is passed as a string, so a value the
        ''' database cannot convert fails there and the method returns -1.
        ''' </summary>
        Public Function InsertarDuracionEstimada(ByVal fechaInicial As DateTime, ByVal fechaFinal As DateTime, ByVal horasEstimadas As String, ByVal idEmpresa As Int32, ByVal idEstudio As Int32) As Int32

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "  IF NOT EXISTS (  SELECT TOP 1 1  FROM DuracionEstimadaAuditoria  WHERE idempresa=@idEmpresa  AND idEstudio=@idEstudio  " & _
                                ")  " & _
                                "INSERT INTO DuracionEstimadaAuditoria (fechaInicial,FechaFinal,horasEstimadas,IdEmpresa,IdEstudio)" & _
                                " VALUES (@fechainicial,@fechafinal,@horasEstimadas,@idEmpresa,@idEstudio)  ELSE  UPDATE DuracionEstimadaAuditoria  SET fechaInicial= @fechaInicial,  FechaFinal= @FechaFinal,  horasEstimadas= @horasEstimadas  WHERE idempresa=@idEmpresa  AND idEstudio=@idEstudio "
            Try

                Dim pmDet(4) As CmdParameter

                ' Rebuilding each date from year, month and day drops the time of day, so 14:30 on
                ' a date is stored as midnight of that date.
                pmDet(0) = New CmdParameter("@fechainicial", New Date(Year(fechaInicial), Month(fechaInicial), Day(fechaInicial)))
                pmDet(1) = New CmdParameter("@fechafinal", New Date(Year(fechaFinal), Month(fechaFinal), Day(fechaFinal)))
                pmDet(2) = New CmdParameter("@horasEstimadas", horasEstimadas)
                pmDet(3) = New CmdParameter("@idEmpresa", idEmpresa)
                pmDet(4) = New CmdParameter("@idEstudio", idEstudio)
                Return db.ExecuteNonQuery(sql, CommandType.Text, pmDet)

            Catch

                Return -1

            Finally

                db.Close()

            End Try

        End Function
        ''' <summary>
        ''' Seeds a study's duration from its planning record. INT_AuditoriaEstudio gives the job,
        ''' company and fiscal year, and the matching TrabajoAudCandidatoInternas row supplies
        ''' start, end and estimated duration. The company comes from that record, not from a
        ''' parameter.
        ''' </summary>
        Public Function InsertarDuracionEstimadaDePlaneacion(ByVal idEstudio As Int32) As Int32
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' If a duration row already exists for the company and study, it is kept and nothing
            ' is inserted. If no planning row matches, nothing is inserted and 0 is returned.
            ' More than one INT_AuditoriaEstudio row for the study makes the subqueries fail,
            ' and the call returns -1.
            Dim sql As String = "INSERT INTO DuracionEstimadaAuditoria (fechaInicial,FechaFinal,horasEstimadas,IdEmpresa,IdEstudio) SELECT fechainicio,fechafin,duracionEstimada,idEmpresaAuditora,@idEstudio as idEstudio FROM TrabajoAudCandidatoInternas WHERE idTrabajoAudCandidato=    ( SELECT idTrabajo     FROM INT_AuditoriaEstudio     WHERE idEstudio= @idEstudio) AND idEmpresaAuditora=    ( SELECT idEmpresa     FROM INT_AuditoriaEstudio     WHERE idEstudio= @idEstudio) AND annoFiscal=    ( SELECT annoFiscal     FROM INT_AuditoriaEstudio     WHERE idEstudio= @idEstudio) AND NOT EXISTS ( SELECT 1 FROM DuracionEstimadaAuditoria d WHERE d.IdEmpresa = TrabajoAudCandidatoInternas.idEmpresaAuditora AND d.IdEstudio = @idEstudio)"
            Try
                Dim pmDet(0) As CmdParameter

                pmDet(0) = New CmdParameter("@idEstudio", idEstudio)
                Return db.ExecuteNonQuery(sql, CommandType.Text, pmDet)

            Catch

                Return -1

            Finally

                db.Close()

            End Try

        End Function

    End Class

End Namespace
