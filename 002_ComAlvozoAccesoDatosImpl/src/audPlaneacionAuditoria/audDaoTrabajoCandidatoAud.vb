' Reads and writes the rows behind audit planning: auditor levels and positions, the companies
' picked for a fiscal year's plan and programme, candidate audit works with their assigned people
' and extra expenses, and report views over those works. Every query builds a parameter array,
' runs it through an IDataBase, and merges the first result table into a typed dataset that it
' returns. An optional filter is sent as DBNull when its argument is 0 or an empty string, and the
' SQL's isnull(@p, column) then makes that test match any non-null value. Each Guardar method
' looks at the first row's key and sends it to the matching Insertar or Actualizar method. Most of
' the write methods run on an IDataBase the caller passes in. The query methods, the
' plan-selection writes and GuardarOtrosGastos look one up through LocalizadorAccesoDatos.
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria
    ''' <summary>
    ''' Holds no fields, so every call stands alone. The only order between calls comes from keys:
    ''' an insert that returns SCOPE_IDENTITY writes the new id back into the caller's row, and a
    ''' later Guardar call on that same row then takes the update branch.
    ''' </summary>
    Public Class audDaoTrabajoCandidatoAud : Implements IaudDaoTrabajoCandidatoAud

        ''' <summary>
        ''' Returns the positions linked to one auditor level, or to every level when idNivel is
        ''' empty. The rows come back inside the TblEmpresa table of a DsEmpresa, even though they
        ''' are not company rows.
        ''' </summary>
        Public Function ConsultarCargosAuditoresPlaneacionporNivel(idNivel As String) As System.Data.DataSet Implements IaudDaoTrabajoCandidatoAud.ConsultarCargosAuditoresPlaneacionporNivel
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' With @idNivel NULL the test becomes idNivel = idNivel. That holds for every row
            ' whose idNivel is not NULL, so rows with a NULL level never come back, even
            ' unfiltered.
            sql = " SELECT *  " & _
                 " FROM CargosNivelesAuditorPlaneacion " & _
                       " WHERE idNivel = isnull(@idNivel,idNivel) "

            data = New DsEmpresa
            ds = New DataSet
            params = New CmdParameter(0) {}

            ' In Visual Basic an idNivel of Nothing also compares equal to "", so a missing
            ' argument and an empty one both turn the filter off.
            If idNivel = "" Then
                params(0) = New CmdParameter("@idNivel", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idNivel", idNivel)
            End If

            ' ExecuteQuery fills the untyped ds. Table 0 is the only result set this single SELECT
            ' produces.
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            ' DataTable.Merge adds by default any columns the typed table lacks. Extra columns
            ' from SELECT * therefore survive in the returned table rather than being dropped.
            data.TblEmpresa.Merge(ds.Tables(0))
            Return data
        End Function

        ''' <summary>
        ''' Both arguments are optional strings that default to "", and either one left empty drops
        ''' its condition. For example, NumeroAuditores "3" with no idNivel returns every level
        ''' whose numeroAuditores is 3 or less.
        ''' </summary>
        Public Function ConsultarNivelesAuditoresPlaneacion(Optional NumeroAuditores As String = "", Optional idNivel As String = "") As System.Data.DataSet Implements IaudDaoTrabajoCandidatoAud.ConsultarNivelesAuditoresPlaneacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' The second condition is an upper bound, not an equality. When @NumeroAuditores is
            ' NULL it reduces to numeroAuditores <= numeroAuditores, which is true for any
            ' non-null count.
            sql = " SELECT *  " & _
                  " FROM NivelesAuditorPlaneacion " & _
                  " WHERE idNivel = isnull(@idNivel,idNivel) " & _
                  " AND numeroAuditores <= isnull(@NumeroAuditores,numeroauditores) "

            data = New DsEmpresa
            ds = New DataSet
            ' Two slots: index 0 for the level and index 1 for the auditor count. Each is filled
            ' with either a value or DBNull below.
            params = New CmdParameter(1) {}
            If idNivel = "" Then
                params(0) = New CmdParameter("@idNivel", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idNivel", idNivel)
            End If

            ' The count is passed on as the caller's string, and the database converts it when
            ' comparing it with numeroAuditores.
            If NumeroAuditores = "" Then
                params(1) = New CmdParameter("@NumeroAuditores", DBNull.Value)
            Else
                params(1) = New CmdParameter("@NumeroAuditores", NumeroAuditores)
            End If

            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblEmpresa.Merge(ds.Tables(0))
            Return data
        End Function


        ''' <summary>
        ''' Returns the companies of one sector, audited by one entity, that have a programme row
        ''' for the given fiscal year. Results come back in DsEmpresa.TblEmpresa.
        ''' </summary>
        Public Function ConsultarEmpresasseleccionadasporplan(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa Implements IaudDaoTrabajoCandidatoAud.ConsultarEmpresasseleccionadasporplan
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' The year test on esd sits in WHERE, not in the ON clause. Companies with no
            ' programme row for the year therefore drop out, and a company shows up once for each
            ' matching programme row. Joining s only requires that the sector exists in
            ' SectorEconomico, since no s column is selected.
            sql = " SELECT e.*  " & _
                  " FROM SectorEconomico s, Empresa e " & _
            " LEFT JOIN EmpresasSeleccionadasPlanAnualprograma esd ON e.idEmpresa=esd.idEmpresaSel " & _
                  " WHERE e.idEmpresaAuditora = @idEmpresa " & _
                  " AND e.idSector = @idSector " & _
                  " AND e.idSector = s.idSector " & _
                  " AND esd.annoFiscal = @annoFiscal "


            data = New DsEmpresa
            ds = New DataSet
            ' Three fixed parameters with no null fallback, so a zero id or year is searched for
            ' literally.
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idSector", idSector)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)


            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblEmpresa.Merge(ds.Tables(0))
            Return data
        End Function


        ''' <summary>
        ''' Same filter on the audited company and sector as the previous method, but membership
        ''' comes from the plan table EmpresasSeleccionadasPlanAnual. Because it uses an IN
        ''' subquery, each company is returned once however many plan rows it has for the year.
        ''' </summary>
        Public Function ConsultarEmpresasAuditadasPorEntidadAndSector(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa Implements IaudDaoTrabajoCandidatoAud.ConsultarEmpresasAuditadasPorEntidadAndSector
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' The subquery filters only by annoFiscal. A company counts as selected if it appears
            ' in the plan for that year under any sector or entity, provided the outer conditions
            ' on e also hold.
            sql = "SELECT e.* " & _
                  "FROM SectorEconomico s, Empresa e " & _
                  "WHERE e.idEmpresaAuditora = @idEmpresa " & _
                  "AND e.idSector = @idSector " & _
                  "AND e.idSector = s.idSector " & _
                  "AND e.idEmpresa IN  " & _
                      "(    " & _
                      "SELECT idEmpresaSel  " & _
                      "FROM EmpresasSeleccionadasPlanAnual  " & _
                      " WHERE annoFiscal= @annoFiscal  " & _
                      " )  "


            data = New DsEmpresa
            ds = New DataSet
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idSector", idSector)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)

            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblEmpresa.Merge(ds.Tables(0))
            Return data
        End Function

        ''' <summary>
        ''' Lists the plan companies for the year and flags which of them have also been put into
        ''' the programme. The flag column empresaseleccionplan holds the company id when a
        ''' programme row exists and 0 when it does not.
        ''' </summary>
        Public Function ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa Implements IaudDaoTrabajoCandidatoAud.ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' Trace: company 12 is in the plan and the programme for the year, so its flag is 12.
            ' Company 15 is only in the plan, so the LEFT JOIN finds nothing and isnull gives 0.
            ' The programme year test sits in the ON clause, so a missing programme row does not
            ' remove the company. The WHERE tests on e remove any plan row that has no matching
            ' Empresa.
            sql = "SELECT e.* , isnull(esd.idEmpresaSel,0) as empresaseleccionplan" & _
                  " FROM SectorEconomico s, Empresa e" & _
                  " RIGHT JOIN EmpresasSeleccionadasPlanAnual es ON e.idEmpresa=es.idEmpresaSel" & _
            " LEFT JOIN EmpresasSeleccionadasPlanAnualprograma esd ON es.idEmpresaSel=esd.idEmpresaSel " & _
             " AND esd.annoFiscal = @annoFiscal" & _
                  " WHERE e.idEmpresaAuditora = @idEmpresa" & _
                  " AND e.idSector = @idSector" & _
                  " AND e.idSector = s.idSector" & _
                  " AND es.annoFiscal = @annoFiscal" & _
                  " ORDER BY idEmpresa DESC "


            ' Results are sorted by company id, highest first, and the merge into TblEmpresa keeps
            ' that order.
            data = New DsEmpresa
            ds = New DataSet
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idSector", idSector)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)

            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblEmpresa.Merge(ds.Tables(0))
            Return data
        End Function

        ''' <summary>
        ''' Returns the sector's companies that are in the year's plan, each with the sector name.
        ''' The WHERE test on es.annoFiscal removes companies that have no plan row for that year,
        ''' so the LEFT JOIN behaves like a match-only join.
        ''' </summary>
        Public Function ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa Implements IaudDaoTrabajoCandidatoAud.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresa
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' nombreSector is an extra column. The merge adds it to TblEmpresa if the typed table
            ' does not already have it.
            sql = "SELECT e.* ,s.nombreSector" & _
                  " FROM SectorEconomico s, Empresa e" & _
                  " LEFT JOIN EmpresasSeleccionadasPlanAnual es ON e.idEmpresa=es.idEmpresaSel" & _
                  " WHERE e.idEmpresaAuditora = @idEmpresa" & _
                  " AND e.idSector = @idSector" & _
                  " AND e.idSector = s.idSector" & _
                  " AND es.annoFiscal = @annoFiscal "


            data = New DsEmpresa
            ds = New DataSet
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idSector", idSector)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)

            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblEmpresa.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Returns candidate works for one audited company, or all candidate works when idempresa
        ''' is 0. Results come back in DsTrabajoAudCandidato.TblTrabajoAudCandidato.
        ''' </summary>
        Public Function ConsultarDatosBasicosEmpresaporAuditar(idempresa As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ConsultarDatosBasicosEmpresaporAuditar
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()


            ' Each nullable column is replaced with a blank text or a zero. Callers can then read
            ' the typed row properties for these columns without checking for DBNull, which would
            ' otherwise raise an exception. idTrabajoAudCandidato and nombreTrabajo are not
            ' wrapped this way.
            sql = "SELECT " & _
                    "t.idTrabajoAudCandidato, " & _
                    "t.nombreTrabajo, " & _
                    "ISNULL(t.fechaInicio, ' ') as fechaInicio, " & _
                    "ISNULL(t.fechaFin, ' ') as fechaFin, " & _
                    "ISNULL(t.duracionDias, 0) as duracionDias, " & _
                    "ISNULL(t.duracionSemana, 0) as duracionSemana, " & _
                    "ISNULL(t.duracionEstimada, 0) as duracionEstimada, " & _
                    "ISNULL(t.horasDiariasLab, 0) as horasDiariasLab, " & _
                    "ISNULL(t.diasFeriados, 0) as diasFeriados, " & _
                    "ISNULL(t.alcance, ' ') as alcance, " & _
                    "ISNULL(t.cantidadAuditores, 0) as cantidadAuditores, " & _
                    "ISNULL(t.responsable, ' ') as responsable, " & _
                    "ISNULL(t.costosPersonal, 0) as costosPersonal, " & _
                    "ISNULL(t.otrosGastos, 0) as otrosGastos, " & _
                    "ISNULL(t.horasSupervisor, 0) as horasSupervisor, " & _
                    "ISNULL(t.horasAuditor, 0) as horasAuditor, " & _
                    "ISNULL(t.valorHora, 0) as valorHora, " & _
                    "ISNULL(t.diasCalendario, 0) as diasCalendario " & _
                  "FROM TrabajoAudCandidato t " & _
                  "WHERE t.idEmpresaAuditada = isnull(@idempresaauditada,t.idempresaAuditada)"

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(0) {}
            ' 0 means no filter here. A company whose id is really 0 cannot be asked for on its
            ' own.
            If idempresa = 0 Then
                params(0) = New CmdParameter("@idempresaauditada", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idempresaauditada", idempresa)
            End If

            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Deletes one programme selection, found by sector, auditing entity, fiscal year and
        ''' selected company. All four must match, so a wrong value in any of them deletes nothing.
        ''' </summary>
        Public Function EliminarempresasAuditoriaSeleccionados(ByVal idsector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, idEmpresaseleccionada As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.EliminarempresasAuditoriaSeleccionados
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsEmpresaAuditoria
            Dim ds As DataSet
            Dim params As CmdParameter()
            Dim idDeleted As Integer

            sql = "DELETE FROM EmpresasSeleccionadasPlanAnualprograma WHERE  idSector= @idsector AND IdEmpresa = @idEmpresa AND annoFiscal = @annofiscal AND  idEmpresaSel= @idempresaSeleccionada"
            data = New DsEmpresaAuditoria
            ds = New DataSet
            params = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idsector", idsector)
            params(1) = New CmdParameter("@idempresa", idEmpresa)
            params(2) = New CmdParameter("@annofiscal", annoFiscal)
            params(3) = New CmdParameter("@idempresaSeleccionada", idEmpresaseleccionada)

            ' The DELETE is sent through ExecuteScalar. If that call returns Nothing, CType turns
            ' it into 0, and that 0 is what the method returns.
            idDeleted = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)

            Return idDeleted
        End Function


        ''' <summary>
        ''' Adds one company to the programme for a fiscal year. All four values come from the typed
        ''' row, and terminado always starts at 0.
        ''' </summary>
        Public Function InsertarempresaAuditoriaSeleccionada(ByVal fila As DsEmpresaAuditoria.TblEmpresaAuditoriaRow) As Integer Implements IaudDaoTrabajoCandidatoAud.InsertarempresaAuditoriaSeleccionada

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim idinsert As Integer
            Dim params As CmdParameter()
            Dim sql As String

            ' This statement ends without SELECT SCOPE_IDENTITY(). The row passed in is not
            ' updated with any new key, unlike the insert methods further down.
            sql = "INSERT INTO EmpresasSeleccionadasPlanAnualprograma " & _
                    "      (idEmpresaSel, idEmpresa, annofiscal, idSector,terminado ) VALUES(@idempresasel, @idEmpresa, @annoFiscal ,@idsector,0 );  "

            params = New CmdParameter(3) {}


            ' The typed accessors raise an exception if any of these four columns is DBNull. The
            ' caller must fill all of them before calling.
            params(0) = New CmdParameter("@idempresasel", fila.idEmpresaSel)
            params(1) = New CmdParameter("@idsector", fila.idSector)
            params(2) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            params(3) = New CmdParameter("@annoFiscal", fila.annoFiscal)


            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            Return idinsert
        End Function

        ''' <summary>
        ''' Builds the distinct pairs of responsible person and work name for one auditing entity
        ''' and year. The list can cover one audited company or, when idEmpresa is 0, all of them. A
        ''' missing responsible person becomes ' ', so all works without one share a single entry
        ''' per work name.
        ''' </summary>
        Public Function ReporteConsultarresponsablesTrabajoCandidatoAuditoria(ByVal idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ReporteConsultarresponsablesTrabajoCandidatoAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()


            ' DISTINCT works on the pair. The same person on two differently named works gives two
            ' rows, and two works with the same name and person give one.
            sql = "SELECT    distinct  ISNULL(t.responsable, ' ') AS responsable ,t.nombreTrabajo " & _
                  " FROM TrabajoAudCandidato AS t " & _
                  " INNER JOIN  Empresa AS e ON e.idEmpresa = t.idEmpresaAuditada " & _
                  " WHERE idEmpresa=isnull(@idEmpresa,idEmpresa) and t.annofiscal=@annoFiscal and t.idEmpresaAuditora= @idEmpresaAuditora "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(2) {}
            ' Only the audited company is optional. The year and the auditing entity are always
            ' required.
            If idEmpresa = 0 Then
                params(0) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Report of the main planning figures for each candidate work of an auditing entity in one
        ''' year: company, scope, estimated duration, staff and other costs, dates and responsible
        ''' person. As in the previous report, idEmpresa 0 widens it to every audited company.
        ''' </summary>
        Public Function ReporteConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ReporteConsultarDatosBasicosTrabajoCandidatoAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()


            ' Blank text and zero defaults are applied here too, so the report shows empty cells
            ' instead of NULL for works not yet planned.
            sql = "SELECT     " & _
                "e.idEmpresa, " & _
                "e.nombreEmpresa, " & _
                "ISNULL(t.alcance, ' ') AS alcance, " & _
                "ISNULL(t.duracionEstimada, 0) AS duracionEstimada, " & _
                "ISNULL(t.costosPersonal, 0)  AS costosPersonal, " & _
                "ISNULL(t.otrosGastos, 0) AS otrosGastos, " & _
                "ISNULL(t.fechaInicio, ' ') AS fechaInicio, " & _
                "ISNULL(t.fechaFin, ' ') AS fechaFin, " & _
                 " ISNULL(t.responsable, ' ') AS responsable ,t.nombreTrabajo " & _
                 " FROM TrabajoAudCandidato AS t " & _
                 " INNER JOIN  Empresa AS e ON e.idEmpresa = t.idEmpresaAuditada " & _
                  " WHERE idEmpresa=isnull(@idEmpresa,idEmpresa) and t.annofiscal=@annoFiscal and t.idEmpresaAuditora= @idEmpresaAuditora"

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(2) {}
            If idEmpresa = 0 Then
                params(0) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Consolidated report with one row per audited company. It totals estimated duration and
        ''' cost and gives the earliest start and latest end across that company's candidate works.
        ''' Sector and audited company are optional filters, turned off by 0.
        ''' </summary>
        Public Function ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria(idsector As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer, idEmpresaAuditada As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()


            ' Costs are added per row before SUM. A row where either cost is NULL adds nothing.
            ' Example: works with 100 + 50 and 200 + NULL give costosestimados 150. A company
            ' whose every sum is NULL gets 0 from the outer ISNULL. The LEFT JOIN keeps companies
            ' whose sector is missing, with a NULL nombreSector.
            sql = "SELECT  " & _
                "e.idSector,s.nombreSector,e.idEmpresa,nombreEmpresa," & _
                "ISNULL(sum(duracionEstimada),0) as duracionEstimada, " & _
                "ISNULL(sum([costospersonal] + [otrosgastos]),0) as costosestimados , " & _
                "ISNULL(min(fechainicio),'') as fechaInicio ,ISNULL(max(FechaFin),'') as fechaFin" & _
                 " FROM TrabajoAudCandidato AS t " & _
                 " INNER JOIN  Empresa AS e ON e.idEmpresa = t.idEmpresaAuditada" & _
                 " LEFT JOIN SectorEconomico s on s.idSector=e.idSector" & _
                  " WHERE  t.annofiscal=@annoFiscal and t.idEmpresaAuditora= @idEmpresaAuditora" & _
                  " and t.idEmpresaAuditada=isnull(@idEmpresaAuditada ,t.idEmpresaAuditada )" & _
                  " and e.idSector=isnull(@idSector ,e.idSector )" & _
                 " GROUP BY s.nombreSector,nombreEmpresa,e.idEmpresa,e.idsector" & _
                 " ORDER BY ISNULL(min(fechainicio),'') "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(3) {}
            ' Slot 0 is @idSector and slot 3 is @idEmpresaAuditada. Each becomes DBNull when its
            ' argument is 0.
            If idsector = 0 Then
                params(0) = New CmdParameter("@idSector", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idSector", idsector)
            End If
            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            If idEmpresaAuditada = 0 Then
                params(3) = New CmdParameter("@idEmpresaAuditada", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            End If
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Detailed form of the consolidated report. It returns each candidate work row with the
        ''' audited company's name as nombreEmpresaAuditada, using the same filters and the same
        ''' 0-means-all rule. It does not aggregate, default NULLs or sort.
        ''' </summary>
        Public Function ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoriadetallado(idsector As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer, idEmpresaAuditada As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoriadetallado
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' These columns are returned raw, without ISNULL. Readers of the typed rows must check
            ' each one for null before reading it.
            sql = "  select idTrabajoAudCandidato, idEmpresaAuditada, nombreTrabajo, fechaInicio, fechaFin,   duracionDias, duracionSemana, diasCalendario, alcance, duracionEstimada, horasDiariasLab, " & _
" diasFeriados, cantidadAuditores, responsable, valorHora, otrosGastos, costosPersonal, horasSupervisor,   horasAuditor, annoFiscal,nombreEmpresa as nombreEmpresaAuditada,idEmpresa " & _
 " from TrabajoAudCandidato t  " & _
 " INNER JOIN  Empresa AS e ON e.idEmpresa = t.idEmpresaAuditada  " & _
" WHERE  t.annofiscal=@annoFiscal and t.idEmpresaAuditora= @idEmpresaAuditora and t.idEmpresaAuditada=isnull(@idEmpresaAuditada ,t.idEmpresaAuditada ) and e.idSector=isnull(@idSector ,e.idSector ) "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(3) {}
            If idsector = 0 Then
                params(0) = New CmdParameter("@idSector", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idSector", idsector)
            End If
            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            If idEmpresaAuditada = 0 Then
                params(3) = New CmdParameter("@idEmpresaAuditada", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            End If
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Reads the internal-process works (TrabajoAudCandidatoInternas) of one auditing entity
        ''' and year. It returns a single work when idTrabajoAudCandidato is non-zero and all of
        ''' them when it is 0.
        ''' </summary>
        Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(idTrabajoAudCandidato As Integer, annofiscal As Integer, idEmpresa As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' ORDER BY fechaInicio resolves to the ISNULL alias in the select list, so works with
            ' no start date sort by the blank value. Unlike the other candidate-work queries, this
            ' one does not select responsable, costosPersonal or valorHora.
            sql = " " & _
               "SELECT " & _
                   "t.idTrabajoAudCandidato, " & _
                   "t.nombreTrabajo, " & _
                   "ISNULL(t.fechaInicio, ' ') as fechaInicio, " & _
                   "ISNULL(t.fechaFin, ' ') as fechaFin, " & _
                   "ISNULL(t.duracionDias, 0) as duracionDias, " & _
                   "ISNULL(t.duracionSemana, 0) as duracionSemana, " & _
                   "ISNULL(t.duracionEstimada, 0) as duracionEstimada, " & _
                   "ISNULL(t.horasDiariasLab, 0) as horasDiariasLab, " & _
                   "ISNULL(t.diasFeriados, 0) as diasFeriados, " & _
                   "ISNULL(t.alcance, ' ') as alcance, " & _
                   "ISNULL(t.cantidadAuditores, 0) as cantidadAuditores, " & _
                   " ISNULL(t.otrosGastos, 0) as otrosGastos, " & _
                   "ISNULL(t.horasSupervisor, 0) as horasSupervisor, " & _
                   "ISNULL(t.horasAuditor, 0) as horasAuditor, " & _
                   "ISNULL(t.diasCalendario, 0) as diasCalendario, " & _
                   "ISNULL(t.fechaFinConFeriados, ' ') as fechaFinConFeriados " & _
                 "FROM TrabajoAudCandidatoInternas t " & _
                 "WHERE t.idTrabajoAudCandidato = isnull(@idTrabajoAudCandidato,t.idTrabajoAudCandidato) " & _
                  " AND t.annoFiscal=@annoFiscal " & _
                 " AND t.idEmpresaAuditora=@idempresa " & _
                 " ORDER BY fechaInicio "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(2) {}
            ' 0 is the no-filter value for the work id. The year and the auditing entity are
            ' always applied.
            If idTrabajoAudCandidato = 0 Then
                params(0) = New CmdParameter("@idTrabajoAudCandidato", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)
            End If
            params(1) = New CmdParameter("@annoFiscal", annofiscal)
            params(2) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function


        ''' <summary>
        ''' Marks an audit work as selected for a fiscal year. The year comes from the argument, not
        ''' the row, and Terminado always starts at 0.
        ''' </summary>
        Public Function InsertarTrabajoAuditoriaSeleccionado(ByVal fila As DsTrabajosAuditoria.TblTrabajosAuditoriaRow, annoFiscal As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.InsertarTrabajoAuditoriaSeleccionado
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim idinsert As Integer
            Dim params As CmdParameter()
            Dim sql As String

            ' The statement does not return a generated key. Whatever ExecuteScalar returns is
            ' converted with CType, and that value is returned.
            sql = "INSERT INTO TrabajoAuditoriaSeleccionado " & _
                    "      (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria,Terminado) VALUES(@idTrabajoAuditoria, @idEmpresa, @annoFiscal,@idTipoAuditoria,0);  "

            params = New CmdParameter(3) {}

            params(0) = New CmdParameter("@idTrabajoAuditoria", fila.idTrabajoAuditoria)
            params(1) = New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria)
            params(2) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            params(3) = New CmdParameter("@annoFiscal", annoFiscal)


            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            Return idinsert
        End Function
        ''' <summary>
        ''' Removes one work selection. A row is deleted only when audit type, company, year and
        ''' work id all match.
        ''' </summary>
        Public Function EliminarTrabajosAuditoriaSeleccionados(ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annoFiscal As Integer, idTrabajoAuditoria As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.EliminarTrabajosAuditoriaSeleccionados
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()
            Dim idDeleted As Integer

            sql = "DELETE FROM TrabajoAuditoriaSeleccionado" & _
                  " WHERE  idTipoAuditoria = @idTipoauditoria" & _
                  " AND idEmpresa=@idempresa" & _
                  " AND annoFiscal=@annoFiscal" & _
                  " AND idTrabajoAuditoria=@idTrabajoAuditoria "
            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idTipoauditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@idempresa", idempresa)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            params(3) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)

            idDeleted = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)

            Return idDeleted
        End Function

        ''' <summary>
        ''' Returns a single candidate work by its id, with the same NULL defaults as
        ''' ConsultarDatosBasicosEmpresaporAuditar. An unknown id gives an empty table, not an
        ''' error.
        ''' </summary>
        Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ConsultarDatosBasicosTrabajoCandidatoAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            sql = "SELECT " & _
                      "t.idTrabajoAudCandidato, " & _
                      "t.nombreTrabajo, " & _
                      "ISNULL(t.fechaInicio, ' ') as fechaInicio, " & _
                      "ISNULL(t.fechaFin, ' ') as fechaFin, " & _
                      "ISNULL(t.duracionDias, 0) as duracionDias, " & _
                      "ISNULL(t.duracionSemana, 0) as duracionSemana, " & _
                      "ISNULL(t.duracionEstimada, 0) as duracionEstimada, " & _
                      "ISNULL(t.horasDiariasLab, 0) as horasDiariasLab, " & _
                      "ISNULL(t.diasFeriados, 0) as diasFeriados, " & _
                      "ISNULL(t.alcance, ' ') as alcance, " & _
                      "ISNULL(t.cantidadAuditores, 0) as cantidadAuditores, " & _
                      "ISNULL(t.responsable, ' ') as responsable, " & _
                      "ISNULL(t.costosPersonal, 0) as costosPersonal, " & _
                      "ISNULL(t.otrosGastos, 0) as otrosGastos, " & _
                      "ISNULL(t.horasSupervisor, 0) as horasSupervisor, " & _
                      "ISNULL(t.horasAuditor, 0) as horasAuditor, " & _
                      "ISNULL(t.valorHora, 0) as valorHora, " & _
                      "ISNULL(t.diasCalendario, 0) as diasCalendario " & _
                    "FROM TrabajoAudCandidato t " & _
                    "WHERE t.idTrabajoAudCandidato = @idTrabajoAudCandidato"

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", idTrabajoAudCandidato)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Looks up internal-process works by exact name. The value passed as idEmpresaAuditada is
        ''' compared with the idEmpresaAuditora column of TrabajoAudCandidatoInternas. Year is not
        ''' part of the filter, so a work with the same name from any year matches.
        ''' </summary>
        Public Function ConsultarTrabajoPorNombrePorNombreyEmpresaAuditadaProceso(idEmpresaAuditada As Integer, nombreTrabajo As String) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ConsultarTrabajoPorNombrePorNombreyEmpresaAuditadaProceso

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' nombreTrabajo is matched with =. Whether case and trailing spaces matter depends on
            ' the column's collation.
            sql = "SELECT t.* " & _
                    "FROM TrabajoAudCandidatoInternas t " & _
                    "WHERE t.idEmpresaAuditora = @idEmpresaAuditada " & _
                    "AND nombreTrabajo = @nombreTrabajo"

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            params(1) = New CmdParameter("@nombreTrabajo", nombreTrabajo)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function

        ''' <summary>
        ''' Looks up candidate works by exact name for one audited company, auditing entity and
        ''' year. An empty result means the name is still free for that combination.
        ''' </summary>
        Public Function ConsultarTrabajoPorNombrePorNombreyEmpresaAuditada(idEmpresaAuditada As Integer, nombreTrabajo As String, idempresaAuditora As Integer, annoFiscal As Integer) As DsTrabajoAudCandidato Implements IaudDaoTrabajoCandidatoAud.ConsultarTrabajoPorNombrePorNombreyEmpresaAuditada
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            sql = "SELECT t.* " & _
                    "FROM TrabajoAudCandidato t " & _
                    "WHERE t.idEmpresaAuditada = @idEmpresaAuditada " & _
                    "AND nombreTrabajo = @nombreTrabajo " & _
                    "AND annoFiscal=@annofiscal " & _
                    "AND idEmpresaAuditora= @idEmpresaAuditora "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            params(1) = New CmdParameter("@nombreTrabajo", nombreTrabajo)
            params(2) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            params(3) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function


        ''' <summary>
        ''' Decides between insert and update for the first row of an internal-process work. A null
        ''' id or an id of 0 or less inserts, and a positive id updates. Rows after the first are
        ''' ignored, and an empty table fails on the first row access.
        ''' </summary>
        Public Function GuardarTrabajoCanditadoAudProceso(trabajo As DsTrabajoAudCandidato, db As IDataBase) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarTrabajoCanditadoAudProceso
            If trabajo.TblTrabajoAudCandidato(0).IsidTrabajoAudCandidatoNull = False Then
                Dim id As Integer = trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
                If id > 0 Then
                    Return ActualizarTrabajoCanditadoAudProceso(trabajo, db)
                Else
                    Return InsertarTrabajoCanditadoAudProceso(trabajo, db)
                End If
            Else
                Return InsertarTrabajoCanditadoAudProceso(trabajo, db)
            End If
        End Function

        ''' <summary>
        ''' Creates an internal-process work from the first row and stores the value from
        ''' ExecuteScalar back into the row's idTrabajoAudCandidato. Each typed property read here
        ''' raises an exception if its column is DBNull, so all seven fields must be set.
        ''' </summary>
        Public Function InsertarTrabajoCanditadoAudProceso(trabajo As DsTrabajoAudCandidato, db As IDataBase) Implements IaudDaoTrabajoCandidatoAud.InsertarTrabajoCanditadoAudProceso
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            ' The parameter @idEmpresaAuditada fills the column idEmpresaAuditora. No
            ' SCOPE_IDENTITY follows the INSERT.
            sql = "INSERT INTO TrabajoAudCandidatoInternas" & _
                  "(idEmpresaAuditora, nombreTrabajo, fechaInicio, fechaFin, duracionDias, duracionSemana,fechaFinConFeriados)" & _
                  "VALUES(@idEmpresaAuditada, @nombreTrabajo, @fechaInicio, @fechaFin, @duracionDias, @duracionSemana,@fechaFinConFeriados)"

            params = New CmdParameter(6) {}

            params(0) = New CmdParameter("@idEmpresaAuditada", trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada)
            params(1) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(2) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(3) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(4) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(5) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            params(6) = New CmdParameter("@fechaFinConFeriados", trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados)

            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Saves the planning figures of an existing internal-process work, found by
        ''' idTrabajoAudCandidato alone. It returns that same id, whether or not a row was matched.
        ''' </summary>
        Public Function ActualizarTrabajoCanditadoAudProceso(trabajo As DsTrabajoAudCandidato, db As IDataBase) Implements IaudDaoTrabajoCandidatoAud.ActualizarTrabajoCanditadoAudProceso
            Dim sql As String
            Dim params As CmdParameter()

            ' Name, start date, duration in weeks and the cost totals kept elsewhere are left
            ' unchanged. Only the listed columns are rewritten.
            sql = "UPDATE TrabajoAudCandidatoInternas SET " & _
                      "alcance = @alcance, " & _
                      "valorHora = @valorHora, " & _
                      "duracionDias = @duracionDias, " & _
                      "otrosGastos = @otrosGastos, " & _
                      "horasSupervisor = @horasSupervisor, " & _
                      "horasAuditor = @horasAuditor, " & _
                      "diasCalendario = @diasCalendario, " & _
                      "diasFeriados = @diasFeriados, " & _
                      "fechaFin = @fechaFin, " & _
                      "fechaFinConFeriados = @fechaFinConFeriados " & _
                    "WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato"
            params = New CmdParameter(11) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(2) = New CmdParameter("@responsable", trabajo.TblTrabajoAudCandidato(0).responsable)
            params(3) = New CmdParameter("@valorHora", trabajo.TblTrabajoAudCandidato(0).valorHora)
            params(4) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(5) = New CmdParameter("@otrosGastos", trabajo.TblTrabajoAudCandidato(0).otrosGastos)
            params(6) = New CmdParameter("@horasSupervisor", trabajo.TblTrabajoAudCandidato(0).horasSupervisor)
            params(7) = New CmdParameter("@horasAuditor", trabajo.TblTrabajoAudCandidato(0).horasAuditor)
            params(8) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(9) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(10) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(11) = New CmdParameter("@fechaFinConFeriados", trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
        End Function


        ''' <summary>
        ''' Same insert-or-update decision as GuardarTrabajoCanditadoAudProceso, but for the
        ''' TrabajoAudCandidato table. The positive-id test means a row read back from the database
        ''' goes to ActualizarTrabajoCanditadoAud.
        ''' </summary>
        Public Function GuardarTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarTrabajoCanditadoAud
            If trabajo.TblTrabajoAudCandidato(0).IsidTrabajoAudCandidatoNull = False Then
                Dim id As Integer = trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
                If id > 0 Then
                    Return ActualizarTrabajoCanditadoAud(trabajo, db)
                Else
                    Return InsertarTrabajoCanditadoAud(trabajo, db)
                End If
            Else
                Return InsertarTrabajoCanditadoAud(trabajo, db)
            End If
        End Function

        ''' <summary>
        ''' Creates a candidate work with its name, dates, durations and staff cost, then writes the
        ''' generated key back into the first row. The caller's dataset then identifies the stored
        ''' work.
        ''' </summary>
        Public Function InsertarTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase) Implements IaudDaoTrabajoCandidatoAud.InsertarTrabajoCanditadoAud
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch. ExecuteScalar takes the
            ' first column of the first row, which is the key just generated in this scope. For
            ' example, a new id of 57 is converted to Integer 57 and put into the row.
            sql = "INSERT INTO TrabajoAudCandidato" & _
                  "(idEmpresaAuditada, nombreTrabajo, fechaInicio, fechaFin, duracionDias, duracionSemana ,costosPersonal)" & _
                  "VALUES(@idEmpresaAuditada, @nombreTrabajo, @fechaInicio, @fechaFin, @duracionDias, @duracionSemana,@costosPersonal) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(6) {}

            params(0) = New CmdParameter("@idEmpresaAuditada", trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada)
            params(1) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(2) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(3) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(4) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(5) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            params(6) = New CmdParameter("@costosPersonal", trabajo.TblTrabajoAudCandidato(0).costosPersonal)

            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Rewrites the cost and schedule fields of an existing candidate work, found by id alone.
        ''' Its name, audited company and start date stay the same.
        ''' </summary>
        Public Function ActualizarTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase) Implements IaudDaoTrabajoCandidatoAud.ActualizarTrabajoCanditadoAud
            Dim sql As String
            Dim params As CmdParameter()

            sql = "UPDATE TrabajoAudCandidato SET " & _
                      "alcance = @alcance, " & _
                      "responsable = @responsable, " & _
                      "valorHora = @valorHora, " & _
                      "duracionDias = @duracionDias, " & _
                      "otrosGastos = @otrosGastos, " & _
                      "costosPersonal = @costosPersonal, " & _
                      "horasSupervisor = @horasSupervisor, " & _
                      "horasAuditor = @horasAuditor, " & _
                      "diasCalendario = @diasCalendario, " & _
                      "diasFeriados = @diasFeriados, " & _
                      "fechaFin = @fechaFin " & _
                    "WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato"
            ' Twelve parameters, one for each placeholder in the statement: eleven SET values and
            ' the key.
            params = New CmdParameter(11) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(2) = New CmdParameter("@responsable", trabajo.TblTrabajoAudCandidato(0).responsable)
            params(3) = New CmdParameter("@valorHora", trabajo.TblTrabajoAudCandidato(0).valorHora)
            params(4) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(5) = New CmdParameter("@otrosGastos", trabajo.TblTrabajoAudCandidato(0).otrosGastos)
            params(6) = New CmdParameter("@costosPersonal", trabajo.TblTrabajoAudCandidato(0).costosPersonal)
            params(7) = New CmdParameter("@horasSupervisor", trabajo.TblTrabajoAudCandidato(0).horasSupervisor)
            params(8) = New CmdParameter("@horasAuditor", trabajo.TblTrabajoAudCandidato(0).horasAuditor)
            params(9) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(10) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(11) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Chooses insert or update for an internal work by the row's Accion text instead of by its
        ''' id, because the insert supplies the id itself. Only the exact value "Modificar" updates,
        ''' and any other non-null value inserts. When Accion is null, neither branch runs and the
        ''' function returns 0, the default for Integer.
        ''' </summary>
        Public Function GuardarDatosbasicosTrabajoCandidatoAudInternas(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarDatosbasicosTrabajoCandidatoAudInternas
            If trabajo.TblTrabajoAudCandidato(0).IsAccionNull = False Then
                Dim Accion As String = trabajo.TblTrabajoAudCandidato(0).Accion
                If Accion = "Modificar" Then
                    Return ActualizarDatosBasicosTrabajoCanditadoAudInternas(trabajo, db, annofiscal, idempresaAuditora)
                Else
                    Return InsertarDatosBasicosTrabajoCanditadoAudInternas(trabajo, db, annofiscal, idempresaAuditora)
                End If
            End If
        End Function

        ''' <summary>
        ''' Inserts an internal-process work with the basic data from the first row and the caller's
        ''' year and auditing entity. It returns the row's own idTrabajoAudCandidato, since no key
        ''' is generated here.
        ''' </summary>
        Public Function InsertarDatosBasicosTrabajoCanditadoAudInternas(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarDatosBasicosTrabajoCanditadoAudInternas
            Dim sql As String
            Dim params As CmdParameter()

            ' idTrabajoAudCandidato is an explicit column in the list, so the row must carry a
            ' usable id before this call. A second call with the same id, year and entity adds
            ' another row unless a database key prevents it.
            sql = "INSERT INTO TrabajoAudCandidatoInternas " & _
                  "(idTrabajoAudCandidato, nombreTrabajo, alcance, horasDiariasLab, cantidadAuditores, duracionEstimada, fechaInicio, duracionDias, duracionSemana, " & _
                  " diasCalendario, diasFeriados,fechaFin,annoFiscal,idEmpresaAuditora,fechaFinConFeriados)" & _
                  " VALUES(@idTrabajoAudCandidato, @nombreTrabajo, @alcance, @horasDiariasLab, @cantidadAuditores, @duracionEstimada, " & _
                  "@fechaInicio, @duracionDias, @duracionSemana, @diasCalendario, @diasFeriados,@fechaFin, @annoFiscal,@idempresaAuditora,@fechaFinConFeriados)"

            params = New CmdParameter(14) {}

            params(0) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(1) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(2) = New CmdParameter("@horasDiariasLab", trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            params(3) = New CmdParameter("@cantidadAuditores", trabajo.TblTrabajoAudCandidato(0).cantidadAuditores)
            params(4) = New CmdParameter("@duracionEstimada", trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            params(5) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(6) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(7) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            params(8) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato)
            params(9) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(10) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(11) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(12) = New CmdParameter("@annoFiscal", annofiscal)
            params(13) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            params(14) = New CmdParameter("@fechaFinConFeriados", trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados)

            db.ExecuteCommand(sql, CommandType.Text, params)
            Return trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Rewrites the basic data of an internal-process work. The row is found by id together
        ''' with year and auditing entity, so a row filed under another year or entity is not
        ''' touched.
        ''' </summary>
        Public Function ActualizarDatosBasicosTrabajoCanditadoAudInternas(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarDatosBasicosTrabajoCanditadoAudInternas
            Dim sql As String
            Dim params As CmdParameter()

            sql = "UPDATE TrabajoAudCandidatoInternas SET " & _
                      "nombreTrabajo = @nombreTrabajo, " & _
                      "alcance = @alcance, " & _
                      "horasDiariasLab = @horasDiariasLab, " & _
                      "cantidadAuditores = @cantidadAuditores, " & _
                      "duracionEstimada = @duracionEstimada, " & _
                      "fechaInicio = @fechaInicio, " & _
                       "fechaFin = @fechaFin, " & _
                      "duracionDias = @duracionDias, " & _
                      "duracionSemana = @duracionSemana, " & _
                      "diasCalendario = @diasCalendario, " & _
                       " diasFeriados = @diasFeriados, " & _
                       "fechaFinConFeriados = @fechaFinConFeriados " & _
                   "WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato and Annofiscal=@annoFiscal and idempresaAuditora=@idEmpresaAuditora"
            ' Fifteen slots, one per placeholder: twelve SET values plus the three key columns of
            ' the WHERE clause.
            params = New CmdParameter(14) {}
            params(0) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(1) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(2) = New CmdParameter("@horasDiariasLab", trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            params(3) = New CmdParameter("@cantidadAuditores", trabajo.TblTrabajoAudCandidato(0).cantidadAuditores)
            params(4) = New CmdParameter("@duracionEstimada", trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            params(5) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(6) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(7) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            params(8) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato)
            params(9) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(10) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(11) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(12) = New CmdParameter("@annoFiscal", annofiscal)
            params(13) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            params(14) = New CmdParameter("@fechaFinConFeriados", trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Insert-or-update decision for the basic data of a candidate work, based on the first
        ''' row's id. A null id, or one that is not positive, inserts a new work. A positive id
        ''' updates the existing one.
        ''' </summary>
        Public Function GuardarDatosbasicosTrabajoCandidatoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarDatosbasicosTrabajoCandidatoAud
            If trabajo.TblTrabajoAudCandidato(0).IsidTrabajoAudCandidatoNull = False Then
                Dim id As Integer = trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
                If id > 0 Then
                    Return ActualizarDatosBasicosTrabajoCanditadoAud(trabajo, db, annofiscal, idempresaAuditora)
                Else
                    Return InsertarDatosBasicosTrabajoCanditadoAud(trabajo, db, annofiscal, idempresaAuditora)
                End If
            Else
                Return InsertarDatosBasicosTrabajoCanditadoAud(trabajo, db, annofiscal, idempresaAuditora)
            End If
        End Function

        ''' <summary>
        ''' Creates a candidate work with its full basic data and the caller's year and auditing
        ''' entity, then stores the SCOPE_IDENTITY key in the row. The return type is Object, and
        ''' the value returned is the Integer key.
        ''' </summary>
        Public Function InsertarDatosBasicosTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarDatosBasicosTrabajoCanditadoAud
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            ' The responsable column is filled from the @supervisor parameter, which carries the
            ' row's responsable value.
            sql = "INSERT INTO TrabajoAudCandidato " & _
                  "(idEmpresaAuditada, nombreTrabajo, alcance, horasDiariasLab, cantidadAuditores, duracionEstimada, fechaInicio, duracionDias, duracionSemana, valorHora, diasCalendario, costosPersonal, diasFeriados,fechaFin,responsable,annofiscal,idEmpresaAuditora)" & _
                  " VALUES(@idEmpresaAuditada, @nombreTrabajo, @alcance, @horasDiariasLab, @cantidadAuditores, @duracionEstimada, " & _
                  "@fechaInicio, @duracionDias, @duracionSemana,@valorHora, @diasCalendario, @costosPersonal,@diasFeriados,@fechaFin,@supervisor,@annoFiscal,@idEmpresaAuditora) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(17) {}

            params(0) = New CmdParameter("@idEmpresaAuditada", trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada)
            params(1) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(2) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(3) = New CmdParameter("@horasDiariasLab", trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            params(4) = New CmdParameter("@cantidadAuditores", trabajo.TblTrabajoAudCandidato(0).cantidadAuditores)
            params(5) = New CmdParameter("@duracionEstimada", trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            params(6) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(7) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(8) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            ' The id is read through the untyped indexer. When the insert path is taken because
            ' the id is null, this gives DBNull instead of the exception the typed property would
            ' raise.
            params(9) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0)("idTrabajoAudCandidato"))
            params(10) = New CmdParameter("@valorHora", trabajo.TblTrabajoAudCandidato(0).valorHora)
            params(11) = New CmdParameter("@costosPersonal", trabajo.TblTrabajoAudCandidato(0).costosPersonal)
            params(12) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(13) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(14) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(15) = New CmdParameter("@supervisor", trabajo.TblTrabajoAudCandidato(0).responsable)
            params(16) = New CmdParameter("@annofiscal", annofiscal)
            params(17) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)


            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Rewrites every basic field of a candidate work, including which company it audits. The
        ''' row is found by id, year and auditing entity together, so a mismatch in any of them
        ''' leaves the table unchanged. The method still returns the row's id either way.
        ''' </summary>
        Public Function ActualizarDatosBasicosTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarDatosBasicosTrabajoCanditadoAud
            Dim sql As String
            Dim params As CmdParameter()

            ' As in the insert, responsable is written from @supervisor. The filter on year and
            ' entity means an existing id cannot move a work into another year or entity.
            sql = "UPDATE TrabajoAudCandidato SET " & _
                      "idEmpresaAuditada = @idEmpresaAuditada, " & _
                      "nombreTrabajo = @nombreTrabajo, " & _
                      "alcance = @alcance, " & _
                      "horasDiariasLab = @horasDiariasLab, " & _
                      "cantidadAuditores = @cantidadAuditores, " & _
                      "duracionEstimada = @duracionEstimada, " & _
                      "fechaInicio = @fechaInicio, " & _
                       "fechaFin = @fechaFin, " & _
                      "duracionDias = @duracionDias, " & _
                      "duracionSemana = @duracionSemana, " & _
                      "valorHora = @valorHora , " & _
                      "diasCalendario = @diasCalendario, " & _
                       " diasFeriados = @diasFeriados, " & _
                       "costosPersonal = @costosPersonal, " & _
                       "responsable = @supervisor " & _
                    "WHERE idTrabajoAudCandidato = @idTrabajoAudCandidato and annoFiscal=@annofiscal and idempresaAuditora=@idEmpresaAuditora"
            params = New CmdParameter(17) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@idEmpresaAuditada", trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada)
            params(2) = New CmdParameter("@nombreTrabajo", trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
            params(3) = New CmdParameter("@alcance", trabajo.TblTrabajoAudCandidato(0).alcance)
            params(4) = New CmdParameter("@horasDiariasLab", trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            params(5) = New CmdParameter("@cantidadAuditores", trabajo.TblTrabajoAudCandidato(0).cantidadAuditores)
            params(6) = New CmdParameter("@duracionEstimada", trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            params(7) = New CmdParameter("@fechaInicio", trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            params(8) = New CmdParameter("@duracionDias", trabajo.TblTrabajoAudCandidato(0).duracionDias)
            params(9) = New CmdParameter("@duracionSemana", trabajo.TblTrabajoAudCandidato(0).duracionSemana)
            params(10) = New CmdParameter("@valorHora", trabajo.TblTrabajoAudCandidato(0).valorHora)
            params(11) = New CmdParameter("@costosPersonal", trabajo.TblTrabajoAudCandidato(0).costosPersonal)
            params(12) = New CmdParameter("@diasCalendario", trabajo.TblTrabajoAudCandidato(0).diasCalendario)
            params(13) = New CmdParameter("@diasFeriados", trabajo.TblTrabajoAudCandidato(0).diasFeriados)
            params(14) = New CmdParameter("@fechaFin", trabajo.TblTrabajoAudCandidato(0).fechaFin)
            params(15) = New CmdParameter("@supervisor", trabajo.TblTrabajoAudCandidato(0).responsable)
            params(16) = New CmdParameter("@annofiscal", annofiscal)
            params(17) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)

            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Insert-or-update decision for a person assigned to an internal-process work, keyed on
        ''' idResponsableTrabajoAudCandidato in the first row. A null id, or one that is not
        ''' positive, inserts, and a positive id updates. The year and company are passed through
        ''' unchanged.
        ''' </summary>
        Public Function GuardarAuditoresPorTrabajoCandAuditoriaInternas(trabajo As DsResponsablesTrabajo, db As IDataBase, annofiscal As Integer, idEmpresa As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarAuditoresPorTrabajoCandAuditoriaInternas
            If trabajo.TblResponsablesTrabajo(0).IsidResponsableTrabajoAudCandidatoNull = False Then
                Dim id As Integer = trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato
                If id > 0 Then
                    Return ActualizarAuditoresPorTrabajoCandAuditoriaInternas(trabajo, db, annofiscal, idEmpresa)
                Else
                    Return InsertarAuditoresPorTrabajoCandAuditoriaInternas(trabajo, db, annofiscal, idEmpresa)
                End If
            Else
                Return InsertarAuditoresPorTrabajoCandAuditoriaInternas(trabajo, db, annofiscal, idEmpresa)
            End If
        End Function

        ''' <summary>
        ''' Adds the first row's person to an internal work, together with hours, hourly rate, year
        ''' and company. The generated key is written back into idResponsableTrabajoAudCandidato so
        ''' a later save updates this same row.
        ''' </summary>
        Public Function InsertarAuditoresPorTrabajoCandAuditoriaInternas(trabajo As DsResponsablesTrabajo, db As IDataBase, annofiscal As Integer, idEmpresa As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarAuditoresPorTrabajoCandAuditoriaInternas
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            sql = "INSERT INTO ResponsableTrabajoAudCandidatoInternas " & _
                  "(idTrabajoAudCandidato,nombreResponsable,idCargo,idResponsabilidad,annofiscal,idEmpresa,NoHoras,vlHora ) " & _
                  "VALUES(@idTrabajoAudCandidato,@nombreResponsable,@idCargo,@idResponsabilidad,@annoFiscal,@idempresa,@NoHoras,@vlHora) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(7) {}

            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@nombreResponsable", trabajo.TblResponsablesTrabajo(0).nombreResponsable)
            params(2) = New CmdParameter("@idCargo", trabajo.TblResponsablesTrabajo(0).idCargo)
            params(3) = New CmdParameter("@idResponsabilidad", trabajo.TblResponsablesTrabajo(0).idResponsabilidad)
            params(4) = New CmdParameter("@annoFiscal", annofiscal)
            params(5) = New CmdParameter("@idEmpresa", idEmpresa)
            params(6) = New CmdParameter("@NoHoras", trabajo.TblResponsablesTrabajo(0).NoHoras)
            params(7) = New CmdParameter("@vlHora", trabajo.TblResponsablesTrabajo(0).vlHora)
            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Rewrites a person assignment on an internal work. It is found by its own id together
        ''' with company and year. Its return value is the work id idTrabajoAudCandidato, not the
        ''' assignment id that GuardarAuditoresPorTrabajoCandAuditoriaInternas's insert branch
        ''' returns.
        ''' </summary>
        Public Function ActualizarAuditoresPorTrabajoCandAuditoriaInternas(trabajo As DsResponsablesTrabajo, db As IDataBase, annofiscal As Integer, idEmpresa As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarAuditoresPorTrabajoCandAuditoriaInternas
            Dim sql As String
            Dim params As CmdParameter()

            ' The assignment can be moved to another work, because idTrabajoAudCandidato is in the
            ' SET list.
            sql = "UPDATE ResponsableTrabajoAudCandidatoInternas SET " & _
                      "idTrabajoAudCandidato = @idTrabajoAudCandidato, " & _
                      "nombreResponsable = @nombreResponsable, " & _
                      "idCargo = @idCargo, " & _
                        "NoHoras = @NoHoras, " & _
                      "vlHora = @vlHora, " & _
                      "idResponsabilidad = @idResponsabilidad " & _
                   "WHERE idResponsableTrabajoAudCandidato = @idResponsableTrabajoAudCandidato and idEmpresa=@idEmpresa and annoFiscal=@annoFiscal "
            params = New CmdParameter(8) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@nombreResponsable", trabajo.TblResponsablesTrabajo(0).nombreResponsable)
            params(2) = New CmdParameter("@idCargo", trabajo.TblResponsablesTrabajo(0).idCargo)
            params(3) = New CmdParameter("@idResponsabilidad", trabajo.TblResponsablesTrabajo(0).idResponsabilidad)
            params(4) = New CmdParameter("@idResponsableTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato)
            params(5) = New CmdParameter("@annoFiscal", annofiscal)
            params(6) = New CmdParameter("@idEmpresa", idEmpresa)
            params(7) = New CmdParameter("@NoHoras", trabajo.TblResponsablesTrabajo(0).NoHoras)
            params(8) = New CmdParameter("@vlHora", trabajo.TblResponsablesTrabajo(0).vlHora)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Insert-or-update decision for a person assigned to a candidate work, using the same
        ''' positive-id test as the internal version. This version carries no year or company.
        ''' </summary>
        Public Function GuardarAuditoresPorTrabajoCandAuditoria(trabajo As DsResponsablesTrabajo, db As IDataBase) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarAuditoresPorTrabajoCandAuditoria
            If trabajo.TblResponsablesTrabajo(0).IsidResponsableTrabajoAudCandidatoNull = False Then
                Dim id As Integer = trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato
                If id > 0 Then
                    Return ActualizarAuditoresPorTrabajoCandAuditoria(trabajo, db)
                Else
                    Return InsertarAuditoresPorTrabajoCandAuditoria(trabajo, db)
                End If
            Else
                Return InsertarAuditoresPorTrabajoCandAuditoria(trabajo, db)
            End If
        End Function

        ''' <summary>
        ''' Inserts a person assignment with name, position and responsibility only. No hours or
        ''' rate are stored, unlike the internal table. The SCOPE_IDENTITY key is stored back in the
        ''' row.
        ''' </summary>
        Public Function InsertarAuditoresPorTrabajoCandAuditoria(trabajo As DsResponsablesTrabajo, db As IDataBase) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarAuditoresPorTrabajoCandAuditoria
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            sql = "INSERT INTO ResponsableTrabajoAudCandidato " & _
                  "(idTrabajoAudCandidato,nombreResponsable,idCargo,idResponsabilidad ) " & _
                  "VALUES(@idTrabajoAudCandidato,@nombreResponsable,@idCargo,@idResponsabilidad) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(3) {}

            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@nombreResponsable", trabajo.TblResponsablesTrabajo(0).nombreResponsable)
            params(2) = New CmdParameter("@idCargo", trabajo.TblResponsablesTrabajo(0).idCargo)
            params(3) = New CmdParameter("@idResponsabilidad", trabajo.TblResponsablesTrabajo(0).idResponsabilidad)

            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Updates a person assignment found only by its own id, and returns the work id from the
        ''' row.
        ''' </summary>
        Public Function ActualizarAuditoresPorTrabajoCandAuditoria(trabajo As DsResponsablesTrabajo, db As IDataBase) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarAuditoresPorTrabajoCandAuditoria
            Dim sql As String
            Dim params As CmdParameter()

            sql = "UPDATE ResponsableTrabajoAudCandidato SET " & _
                      "idTrabajoAudCandidato = @idTrabajoAudCandidato, " & _
                      "nombreResponsable = @nombreResponsable, " & _
                      "idCargo = @idCargo, " & _
                      "idResponsabilidad = @idResponsabilidad " & _
                   "WHERE idResponsableTrabajoAudCandidato = @idResponsableTrabajoAudCandidato"
            params = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato)
            params(1) = New CmdParameter("@nombreResponsable", trabajo.TblResponsablesTrabajo(0).nombreResponsable)
            params(2) = New CmdParameter("@idCargo", trabajo.TblResponsablesTrabajo(0).idCargo)
            params(3) = New CmdParameter("@idResponsabilidad", trabajo.TblResponsablesTrabajo(0).idResponsabilidad)
            params(4) = New CmdParameter("@idResponsableTrabajoAudCandidato", trabajo.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblResponsablesTrabajo(0).idTrabajoAudCandidato
        End Function

        ''' <summary>
        ''' Insert-or-update decision for one extra expense of an internal work, keyed on the
        ''' concept id. Unlike the other Guardar methods, it looks up its own IDataBase, so callers
        ''' do not pass one in.
        ''' </summary>
        Public Function GuardarOtrosGastos(trabajo As DsOtrosGastos, idEmpresa As Integer, annoFiscal As Integer) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarOtrosGastos
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            If trabajo.TblOtrosGastos(0).IsidConceptoNull = False Then
                Dim id As Integer = trabajo.TblOtrosGastos(0).idConcepto
                If id > 0 Then
                    Return ActualizarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo, db, idEmpresa, annoFiscal)
                Else
                    Return InsertarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo, db, idEmpresa, annoFiscal)
                End If
            Else
                Return InsertarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo, db, idEmpresa, annoFiscal)
            End If
        End Function

        ''' <summary>
        ''' Adds an extra expense for an internal work, with company and year, and stores the new
        ''' concept id in the row. The stored total is worked out here, not taken from the row.
        ''' </summary>
        Public Function InsertarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo As DsOtrosGastos, db As IDataBase, idEmpresa As Integer, annoFiscal As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarotrosgastosPorTrabajoCandAuditoriaProceso
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            sql = "INSERT INTO OtrosGastosInternas " & _
                  "(idTrabajoAuditoria,NombreConcepto,DescripcionConcepto,costoUnitario,Cantidad,costoTotal,idempresa,annoFiscal) " & _
                  "VALUES(@idTrabajoAuditoria,@NombreConcepto,@DescripcionConcepto,@costoUnitario,@Cantidad,@costoTotal,@idempresa,@annoFiscal) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(7) {}

            params(0) = New CmdParameter("@idTrabajoAuditoria", trabajo.TblOtrosGastos(0).idTrabajoAuditoria)
            params(1) = New CmdParameter("@NombreConcepto", trabajo.TblOtrosGastos(0).NombreConcepto)
            params(2) = New CmdParameter("@DescripcionConcepto", trabajo.TblOtrosGastos(0).descripcionConcepto)
            params(3) = New CmdParameter("@costoUnitario", trabajo.TblOtrosGastos(0).costoUnitario)
            params(4) = New CmdParameter("@Cantidad", trabajo.TblOtrosGastos(0).cantidad)
            ' The total is quantity times unit cost, worked out on every save so the stored total
            ' always matches the two stored factors. Example: 3 units at 150 store costoTotal 450.
            params(5) = New CmdParameter("@costoTotal", trabajo.TblOtrosGastos(0).cantidad * trabajo.TblOtrosGastos(0).costoUnitario)
            params(6) = New CmdParameter("@idEmpresa", idEmpresa)
            params(7) = New CmdParameter("@annoFiscal", annoFiscal)
            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblOtrosGastos(0).idConcepto = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Rewrites an internal work's extra expense, found by concept id together with company and
        ''' year. The total is worked out again from the new quantity and unit cost. The method
        ''' returns the row's idTrabajoAuditoria.
        ''' </summary>
        Public Function ActualizarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo As DsOtrosGastos, db As IDataBase, idEmpresa As Integer, annoFiscal As Integer) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarotrosgastosPorTrabajoCandAuditoriaProceso
            Dim sql As String
            Dim params As CmdParameter()

            sql = "UPDATE OtrosGastosInternas SET " & _
                      "idTrabajoAuditoria = @idTrabajoAuditoria, " & _
                      "NombreConcepto = @NombreConcepto, " & _
                      "DescripcionConcepto = @DescripcionConcepto, " & _
                      "costoUnitario = @costoUnitario, " & _
                      "Cantidad = @Cantidad , " & _
                       "costoTotal=@costoTotal " & _
                   "WHERE idConcepto = @idConcepto AND idEmpresa=@idempresa AND annoFiscal =@annoFiscal "
            ' Nine parameters: six SET values, one of them the worked-out total, plus the three
            ' WHERE keys.
            params = New CmdParameter(8) {}
            params(0) = New CmdParameter("@idTrabajoAuditoria", trabajo.TblOtrosGastos(0).idTrabajoAuditoria)
            params(1) = New CmdParameter("@NombreConcepto", trabajo.TblOtrosGastos(0).NombreConcepto)
            params(2) = New CmdParameter("@DescripcionConcepto", trabajo.TblOtrosGastos(0).descripcionConcepto)
            params(3) = New CmdParameter("@costoUnitario", trabajo.TblOtrosGastos(0).costoUnitario)
            params(4) = New CmdParameter("@Cantidad", trabajo.TblOtrosGastos(0).cantidad)
            params(5) = New CmdParameter("@costoTotal", trabajo.TblOtrosGastos(0).cantidad * trabajo.TblOtrosGastos(0).costoUnitario)
            params(6) = New CmdParameter("@idConcepto", trabajo.TblOtrosGastos(0).idConcepto)
            params(7) = New CmdParameter("@idEmpresa", idEmpresa)
            params(8) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblOtrosGastos(0).idTrabajoAuditoria
        End Function
        ''' <summary>
        ''' Insert-or-update decision for an extra expense of a candidate work, using the caller's
        ''' IDataBase and no company or year.
        ''' </summary>
        Public Function GuardarOtrosGastosExternas(trabajo As DsOtrosGastos, db As IDataBase) As Integer Implements IaudDaoTrabajoCandidatoAud.GuardarOtrosGastosExternas
            If trabajo.TblOtrosGastos(0).IsidConceptoNull = False Then
                Dim id As Integer = trabajo.TblOtrosGastos(0).idConcepto
                If id > 0 Then
                    Return ActualizarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo, db)
                Else
                    Return InsertarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo, db)
                End If
            Else
                Return InsertarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo, db)
            End If
        End Function

        ''' <summary>
        ''' Adds an extra expense to OtrosGastosExternas and stores the SCOPE_IDENTITY key in the
        ''' row's idConcepto.
        ''' </summary>
        Public Function InsertarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo As DsOtrosGastos, db As IDataBase) As Object Implements IaudDaoTrabajoCandidatoAud.InsertarotrosgastosPorTrabajoCandAuditoriaExternas
            Dim idinsert As Integer
            Dim sql As String
            Dim params As CmdParameter()

            ' The row's idTrabajoAuditoria, bound as @idTrabajoAuditoria, is stored in the column
            ' idTrabajoAudCandidato. Readers of this table must join on that column.
            sql = "INSERT INTO OtrosGastosExternas " & _
                  "(idTrabajoAudCandidato,NombreConcepto,DescripcionConcepto,costoUnitario,Cantidad,costoTotal) " & _
                  "VALUES(@idTrabajoAuditoria,@NombreConcepto,@DescripcionConcepto,@costoUnitario,@Cantidad,@costoTotal) " & _
                  "SELECT SCOPE_IDENTITY()"

            params = New CmdParameter(5) {}

            params(0) = New CmdParameter("@idTrabajoAuditoria", trabajo.TblOtrosGastos(0).idTrabajoAuditoria)
            params(1) = New CmdParameter("@NombreConcepto", trabajo.TblOtrosGastos(0).NombreConcepto)
            params(2) = New CmdParameter("@DescripcionConcepto", trabajo.TblOtrosGastos(0).descripcionConcepto)
            params(3) = New CmdParameter("@costoUnitario", trabajo.TblOtrosGastos(0).costoUnitario)
            params(4) = New CmdParameter("@Cantidad", trabajo.TblOtrosGastos(0).cantidad)
            params(5) = New CmdParameter("@costoTotal", trabajo.TblOtrosGastos(0).cantidad * trabajo.TblOtrosGastos(0).costoUnitario)
            idinsert = CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)
            trabajo.TblOtrosGastos(0).idConcepto = idinsert

            Return idinsert
        End Function

        ''' <summary>
        ''' Rewrites a candidate work's extra expense found only by concept id, again storing the
        ''' row's idTrabajoAuditoria in idTrabajoAudCandidato.
        ''' </summary>
        Public Function ActualizarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo As DsOtrosGastos, db As IDataBase) As Object Implements IaudDaoTrabajoCandidatoAud.ActualizarotrosgastosPorTrabajoCandAuditoriaExternas
            Dim sql As String
            Dim params As CmdParameter()

            sql = "UPDATE OtrosGastosExternas SET " & _
                      "idTrabajoAudCandidato = @idTrabajoAuditoria, " & _
                      "NombreConcepto = @NombreConcepto, " & _
                      "DescripcionConcepto = @DescripcionConcepto, " & _
                      "costoUnitario = @costoUnitario , " & _
                      "Cantidad = @Cantidad , " & _
                      "costoTotal = @costoTotal " & _
                   "WHERE idConcepto = @idConcepto "
            params = New CmdParameter(6) {}
            params(0) = New CmdParameter("@idTrabajoAuditoria", trabajo.TblOtrosGastos(0).idTrabajoAuditoria)
            params(1) = New CmdParameter("@NombreConcepto", trabajo.TblOtrosGastos(0).NombreConcepto)
            params(2) = New CmdParameter("@DescripcionConcepto", trabajo.TblOtrosGastos(0).descripcionConcepto)
            params(3) = New CmdParameter("@costoUnitario", trabajo.TblOtrosGastos(0).costoUnitario)
            params(4) = New CmdParameter("@Cantidad", trabajo.TblOtrosGastos(0).cantidad)
            params(5) = New CmdParameter("@idConcepto", trabajo.TblOtrosGastos(0).idConcepto)
            ' The total is worked out the same way as on insert: 4 units at 25 give 100, replacing
            ' whatever total was stored before.
            params(6) = New CmdParameter("@costoTotal", trabajo.TblOtrosGastos(0).cantidad * trabajo.TblOtrosGastos(0).costoUnitario)
            db.ExecuteCommand(sql, CommandType.Text, params)

            Return trabajo.TblOtrosGastos(0).idTrabajoAuditoria
        End Function

        ''' <summary>
        ''' Returns the audit works of one company selected in the most recent fiscal year. The
        ''' result is a plain DataSet that is not merged into a typed table.
        ''' </summary>
        Public Function ConsultaAuditoriaVigente(idEmpresa As Integer) As DataSet Implements IaudDaoTrabajoCandidatoAud.ConsultaAuditoriaVigente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim ds As DataSet
            Dim params As CmdParameter()
            ' MAX(annoFiscal) is taken over the whole selection table, not per company. A company
            ' with no selection in the latest year overall returns no rows, even if it had
            ' selections earlier. The join on both work id and company means a selection row
            ' counts only under the company that owns the work.
            sql = "SELECT TrabajoAuditoria.*, TrabajoAuditoriaSeleccionado.annoFiscal " & _
                    "FROM TrabajoAuditoria " & _
                      "INNER JOIN TrabajoAuditoriaSeleccionado ON TrabajoAuditoriaSeleccionado.idTrabajoAuditoria = TrabajoAuditoria.idTrabajoAuditoria " & _
                        "AND TrabajoAuditoriaSeleccionado.idEmpresa = TrabajoAuditoria.idEmpresa " & _
                    "WHERE TrabajoAuditoria.idEmpresa = @idEmpresa " & _
                      "AND TrabajoAuditoriaSeleccionado.annoFiscal = (SELECT MAX(annoFiscal) FROM TrabajoAuditoriaSeleccionado) "
            ds = New DataSet
            params = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)

            Return ds
        End Function

        ''' <summary>
        ''' Finds the candidate works with a given name for one auditing entity and year, across
        ''' every audited company. The rows come back in a DsTrabajoAudCandidato, returned as a
        ''' DataSet.
        ''' </summary>
        Public Function ConsultarPorcentajeAvanceAuditoriaAnterior(nombreTrabajo As String, idempresaAuditora As Integer, annoFiscal As Integer) As DataSet Implements IaudDaoTrabajoCandidatoAud.ConsultarPorcentajeAvanceAuditoriaAnterior
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            Dim data As DsTrabajoAudCandidato
            Dim ds As DataSet
            Dim params As CmdParameter()

            ' With @idEmpresaAuditada NULL, the first condition compares the column with itself.
            ' Works with any non-null audited company match, and works whose idEmpresaAuditada is
            ' NULL are left out.
            sql = "SELECT t.* " & _
                    "FROM TrabajoAudCandidato t " & _
                    "WHERE t.idEmpresaAuditada = isnull(@idEmpresaAuditada, t.idEmpresaAuditada) " & _
                    "AND nombreTrabajo = @nombreTrabajo " & _
                    "AND annoFiscal=@annofiscal " & _
                    "AND idEmpresaAuditora= @idEmpresaAuditora "

            data = New DsTrabajoAudCandidato
            ds = New DataSet
            params = New CmdParameter(3) {}
            params(0) = New CmdParameter("@nombreTrabajo", nombreTrabajo)
            params(1) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            ' Always sent as DBNull, so this call never narrows the search to one audited company.
            params(3) = New CmdParameter("@idEmpresaAuditada", DBNull.Value)
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            data.TblTrabajoAudCandidato.Merge(ds.Tables(0))

            Return data
        End Function
    End Class

End Namespace
