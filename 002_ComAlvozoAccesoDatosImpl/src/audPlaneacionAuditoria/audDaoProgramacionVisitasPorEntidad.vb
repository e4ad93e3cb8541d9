' Reads the data of candidate audit engagements for one audited company into typed datasets. It
' covers the engagement header, its objectives, its scope entries, the responsible people, the
' internal staff with their hours and cost, and the internal and external expenses. It also
' deletes internal expense rows and internal staff rows. Each method obtains its own IDataBase
' from LocalizadorAccesoDatos and runs one parameterized text statement. Each query then copies
' its first result table into a typed dataset table with Merge. No state is kept between calls, so
' the methods can be called in any order, and each delete wraps its single statement in a
' transaction of its own.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria

Namespace audPlaneacionAuditoria
    ''' <summary>
    ''' Holds no fields; every public method builds its SQL, its parameter array and its result
    ''' objects afresh on each call.
    ''' </summary>
    Public Class audDaoProgramacionVisitasPorEntidad
        Implements IaudDaoProgramacionVisitasPorEntidad

        ''' <summary>
        ''' Returns the engagements filed for the company and fiscal year only when that company's
        ''' row in Empresa has pertenecePlan = 1; otherwise the returned table is empty even if
        ''' engagements exist.
        ''' </summary>
        Public Function ConsultarDatosBasicosDeTranbajosPorEntidad(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer) As LogicaNegocio.DsTrabajoAudCandidato Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarDatosBasicosDeTranbajosPorEntidad
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' ISNULL turns missing numbers into 0 and missing text into a single space, so callers
            ' can read these columns without null checks; alcance is also trimmed on both sides,
            ' which reduces an all-blank value to an empty string.
            Dim CMD As String = "SELECT t.idTrabajoAudCandidato, t.nombreTrabajo, t.fechaInicio," _
                                    & " t.fechaFin, ISNULL(t.duracionDias, 0) as duracionDias," _
                                    & " ISNULL(t.duracionSemana, 0) as duracionSemana," _
                                    & " ISNULL(t.duracionEstimada, 0) as duracionEstimada," _
                                    & " ISNULL(t.horasDiariasLab, 0) as horasDiariasLab," _
                                    & " ISNULL(t.diasFeriados, 0) as diasFeriados," _
                                    & " LTRIM(RTRIM(ISNULL( alcance, ' '))) as alcance," _
                                    & " ISNULL(t.cantidadAuditores, 0) as cantidadAuditores," _
                                    & " ISNULL(t.responsable, ' ') as responsable," _
                                    & " ISNULL(t.costosPersonal, 0) as costosPersonal," _
                                    & " ISNULL(t.otrosGastos, 0) as otrosGastos" _
                                    & " FROM TrabajoAudCandidato t, Empresa e" _
                                    & " WHERE t.idEmpresaAuditada = @idEmpresaAuditada" _
                                     & " AND t.annofiscal=@annofiscal" _
                                    & " AND t.idEmpresaAuditada = e.idEmpresa" _
                                    & " AND e.pertenecePlan = 1"
            ' The query fills an untyped DataSet first, and its first table is then merged into
            ' the typed table, so columns are matched by name and the select aliases decide where
            ' values land.
            Dim Datos As New LogicaNegocio.DsTrabajoAudCandidato
            Dim Ds As New DataSet
            Dim args(1) As CmdParameter
            args(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            args(1) = New CmdParameter("@annoFiscal", annofiscal)
            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)
            Datos.TblTrabajoAudCandidato.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Lists the objectives recorded for one engagement; an unknown id yields an empty table
        ''' rather than an error.
        ''' </summary>
        Public Function ConsultarObjetivosTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Integer) As LogicaNegocio.DsTrabajoAudCandidato Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarObjetivosTrabajoASerRevisado
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String
            ' nombreObjetivo is aliased to objetivo so its values arrive under that name in
            ' TblTrabajoAudCandidato, the same typed table the other engagement queries fill.
            CMD = "SELECT idObjetivoTrabajoAudCandidato, nombreObjetivo as objetivo FROM ObjetivoTrabajoAudCandidato" + _
                    " WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato"

            Dim Datos As New LogicaNegocio.DsTrabajoAudCandidato
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblTrabajoAudCandidato.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Lists the scope entries for one engagement in the same typed table as the objective
        ''' query, with descripcionEscenario arriving under the name alcance.
        ''' </summary>
        Public Function ConsultarAlcanceTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Integer) As LogicaNegocio.DsTrabajoAudCandidato Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarAlcanceTrabajoASerRevisado
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String
            CMD = "SELECT idAlcanceTrabajoAudCandidato, descripcionEscenario as alcance FROM AlcanceTrabajoAudCandidato" + _
                    " WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato"

            Dim Datos As New LogicaNegocio.DsTrabajoAudCandidato
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblTrabajoAudCandidato.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Returns the responsible people of one engagement, or only one of them when idResponsable
        ''' is non-zero, ordered from the highest jerarquia value down.
        ''' </summary>
        Public Function ConsultarResponsablesTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer) As LogicaNegocio.DsTrabajoAudCandidato Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarResponsablesTrabajoASerRevisado
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String

            ' The LEFT JOINs keep a responsible whose idCargo or idResponsabilidad has no match,
            ' so that row comes back with a null nombreCargo or nombreResponsabilidad instead of
            ' being dropped.
            CMD = " SELECT rp.idResponsableTrabajoAudCandidato, " & _
                            " rp.nombreResponsable as responsable ," & _
                            " rp.idResponsabilidad, " & _
                            " rp.idCargo, c.nombreCargo, r.nombreResponsabilidad " & _
                            " FROM ResponsableTrabajoAudCandidato rp " & _
                            " LEFT JOIN Cargo c " & _
                            " ON rp.idCargo=c.idCargo " & _
                            " LEFT JOIN Responsabilidades r " & _
                            " ON r.idresponsabilidad=rp.idresponsabilidad " & _
                            " WHERE rp.idTrabajoAudCandidato =  @idTrabajoAudCandidato " & _
                            " AND rp.idResponsableTrabajoAudCandidato= isnull(@responsable,rp.idResponsableTrabajoAudCandidato) " & _
                            " ORDER BY r.jerarquia DESC "

            Dim Datos As New LogicaNegocio.DsTrabajoAudCandidato
            Dim Ds As New DataSet
            Dim args(1) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)

            ' Zero means no filter: the parameter becomes DBNull, isnull(@responsable,
            ' rp.idResponsableTrabajoAudCandidato) falls back to the column, and each row's id is
            ' compared with itself. With idResponsable = 7, only the row whose id is 7 is
            ' returned.
            If idResponsable = 0 Then
                args(1) = New CmdParameter("@Responsable", DBNull.Value)
            Else
                args(1) = New CmdParameter("@Responsable", idResponsable)

            End If

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblTrabajoAudCandidato.Merge(Ds.Tables(0))
            Return Datos
        End Function
        ''' <summary>
        ''' Deletes every expense row with this concept id, whatever engagement, year or company it
        ''' is filed under. Any error rolls the transaction back and is rethrown to the caller.
        ''' </summary>
        Public Sub EliminarOtrosGastos(ByVal id As Integer)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' BeginTran is called before the Try, so a failure to start the transaction propagates
            ' without reaching RollbackTran.
            db.BeginTran()
            Try
                Dim CMD As String = "delete from OtrosGastosInternas WHERE idConcepto = @idConcepto "

                Dim args(0) As CmdParameter
                args(0) = New CmdParameter("@idConcepto", id)

                db.ExecuteCommand(CMD, CommandType.Text, args)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' Removes the internal staff row by its id. A failure is rolled back and rethrown, as
        ''' in EliminarOtrosGastos.
        ''' </summary>
        Public Sub EliminarAuditor(ByVal id As Integer)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            db.BeginTran()
            Try
                Dim CMD As String = "delete from ResponsableTrabajoAudCandidatoInternas WHERE idResponsableTrabajoAudCandidato=@idResponsable"

                Dim args(0) As CmdParameter
                args(0) = New CmdParameter("@idResponsable", id)

                db.ExecuteCommand(CMD, CommandType.Text, args)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same responsible filter as ConsultarResponsablesTrabajoASerRevisado, but over
        ''' the internal staff tables and restricted to one fiscal year and company. Each person's
        ''' hours and cost are derived from the engagement's estimated duration. No ORDER BY is
        ''' given, so the database decides the row order.
        ''' </summary>
        Public Function ConsultarResponsablesTrabajoASerRevisadoInternas(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarResponsablesTrabajoASerRevisadoInternas
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String
            ' The INNER JOIN drops staff rows whose engagement has no TrabajoAudCandidatoInternas
            ' row for the same year. NoHoras acts as a percentage of duracionEstimada: with
            ' duracionEstimada 200 and NoHoras 25, NumeroHorasporAuditor is 200*25/100 = 50, and
            ' with vlHora 40, costoTotalporAuditor is 50*40 = 2000.
            CMD = "    SELECT rp.idResponsableTrabajoAudCandidato," & _
                  "     rp.nombreResponsable as responsable ," & _
                  " rp.idResponsabilidad," & _
                  "      rp.idCargo, c.DescripcionCargoNivel, r.DescripcionNivel ," & _
                  "     rp.NoHoras, rp.vlHora   ,tc.duracionEstimada," & _
                  " Cast(((tc.duracionEstimada*rp.NoHoras)/100) as numeric(18,2)) as NumeroHorasporAuditor " & _
                  " ,Cast((((tc.duracionEstimada*rp.NoHoras)/100)*(rp.vlHora)) as numeric(18,2)) as costoTotalporAuditor " & _
                  "   FROM ResponsableTrabajoAudCandidatoInternas rp " & _
                  "     LEFT JOIN CargosNivelesAuditorPlaneacion c " & _
                  "     ON rp.idCargo=c.idCargoNivel " & _
                  "     LEFT JOIN NivelesAuditorPlaneacion r " & _
                  "    ON r.idNivel=rp.idresponsabilidad " & _
                  "     INNER JOIN TrabajoAudCandidatoInternas tc" & _
                  " ON tc.idTrabajoAudCandidato=rp.idTrabajoAudCandidato" & _
                  "    AND tc.annoFiscal=@annoFiscal" & _
                  "     WHERE rp.idTrabajoAudCandidato =  @idTrabajoAudCandidato" & _
                  " and rp.annofiscal=@annoFiscal" & _
                  " and rp.idempresa=@idEmpresa" & _
                  "      AND rp.idResponsableTrabajoAudCandidato= isnull(@responsable,rp.idResponsableTrabajoAudCandidato)   "


            Dim Datos As New LogicaNegocio.DsTrabajoAudCandidato
            Dim Ds As New DataSet
            Dim args(3) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)

            ' As in the other responsible query, 0 is sent as DBNull, so the isnull condition
            ' compares each staff row's id with itself instead of with a given id.
            If idResponsable = 0 Then
                args(1) = New CmdParameter("@responsable", DBNull.Value)
            Else
                args(1) = New CmdParameter("@responsable", idResponsable)
            End If
            args(2) = New CmdParameter("@annoFiscal", annofiscal)
            args(3) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblTrabajoAudCandidato.Merge(Ds.Tables(0))
            Return Datos
        End Function
        ''' <summary>
        ''' Reads the internal expense rows for one engagement, fiscal year and company into
        ''' TblOtrosGastos; a non-empty idConcepto narrows the result to that concept.
        ''' </summary>
        Public Function ConsultarGastosPorTrabajoauditoria(ByVal idTrabajoAudCandidato As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, Optional ByVal idConcepto As String = "") As LogicaNegocio.DsOtrosGastos Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarGastosPorTrabajoauditoria
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String
            ' The engagement id is matched against the column idTrabajoAuditoria here, not against
            ' idTrabajoAudCandidato as in the external expense table.
            CMD = " SELECT * " & _
                        " FROM OtrosGastosInternas " & _
                        " WHERE idTrabajoAuditoria = @idTrabajoAudCandidato AND annofiscal=@annofiscal AND idempresa=@idEmpresa AND idConcepto=isnull(@idConcepto,idConcepto) "

            Dim Datos As New LogicaNegocio.DsOtrosGastos
            Dim Ds As New DataSet
            Dim args(3) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)
            args(1) = New CmdParameter("@annoFiscal", annoFiscal)
            args(2) = New CmdParameter("@idEmpresa", idEmpresa)
            ' An empty idConcepto, which is the default, is sent as DBNull so the concept
            ' condition falls back to the column itself; any other text is passed as is, so for
            ' example "3" keeps only concept 3.
            If Not idConcepto = "" Then
                args(3) = New CmdParameter("@idConcepto", idConcepto)
            Else
                args(3) = New CmdParameter("@idConcepto", DBNull.Value)
            End If
            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblOtrosGastos.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Reads the external expenses of one engagement using explicit columns; unlike the
        ''' internal expense query, it applies no year or company filter.
        ''' </summary>
        Public Function ConsultarGastosExternas(ByVal idTrabajoAudCandidato As Integer) As LogicaNegocio.DsOtrosGastos Implements IaudDaoProgramacionVisitasPorEntidad.ConsultarGastosExternas
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String
            CMD = " SELECT idTrabajoAudCandidato, idConcepto, NombreConcepto, DescripcionConcepto, costoUnitario, costoTotal, Cantidad " & _
                        " FROM OtrosGastosExternas " & _
                        " WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato "

            Dim Datos As New LogicaNegocio.DsOtrosGastos
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblOtrosGastos.Merge(Ds.Tables(0))
            Return Datos
        End Function


    End Class
End Namespace
