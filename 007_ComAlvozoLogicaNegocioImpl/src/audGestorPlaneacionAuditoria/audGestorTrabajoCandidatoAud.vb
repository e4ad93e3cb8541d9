' Business logic for audit candidate jobs: each public method gets a data-access object from
' LocalizadorAccesoDatos and either passes a query or delete straight to it, or wraps a save in a
' transaction. Queries and deletes go to IaudDaoTrabajoCandidatoAud or
' IaudDaoProgramacionVisitasPorEntidad, and no transaction is opened here for them. Saves follow
' one order: an optional duplicate-name check, then BeginTran on the IDataBase service, then
' derived schedule fields written into row 0 of the dataset, then the DAO call and CommitTran. Any
' exception triggers RollbackTran and is rethrown, and Close runs in every case. The only shared
' state is the single instance handed out by getInstance.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.Comun

Namespace audGestorPlaneacionAuditoria
''' <summary>
''' Holds no per-call data, so every method fetches its DAO and, for saves, the database service
''' again on each call.
''' </summary>
Public Class audGestorTrabajoCandidatoAud
    ''' <summary>
    ''' Stays Nothing until the first getInstance call, then keeps the same object for every later
    ''' call.
    ''' </summary>
    Private Shared instance As audGestorTrabajoCandidatoAud = Nothing

    ''' <summary>
    ''' Private, so the only way to get an object is through getInstance.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function getInstance() As audGestorTrabajoCandidatoAud
        If IsNothing(instance) Then
            instance = New audGestorTrabajoCandidatoAud
        End If

        Return instance
    End Function

    ''' <summary>
    ''' Passes the four keys to the DAO and returns its integer result unchanged. No transaction is
    ''' opened at this level.
    ''' </summary>
    Public Function EliminarEmpresasAuditoriaSeleccionados(ByVal idsector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaseleccionada As Integer) As Integer
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.EliminarempresasAuditoriaSeleccionados(idsector, annoFiscal, idEmpresa, idEmpresaseleccionada)

    End Function
    ''' <summary>
    ''' Reads other expenses through the visit-programming DAO, not through the candidate-job DAO
    ''' used by the saves below.
    ''' </summary>
    Public Function ConsultarGastosExternas(ByVal idTrabajoAudCandidato As Integer) As DsOtrosGastos
        Dim _operador As IaudDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
        Return _operador.ConsultarGastosExternas(idTrabajoAudCandidato)
    End Function

    ''' <summary>
    ''' Same query as ConsultarResponsablesPorTrabajoCandidaoAud, narrowed further by fiscal year
    ''' and company through the DAO's Internas query.
    ''' </summary>
    Public Function ConsultarResponsablesPorTrabajoCandidaoAudInternas(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
        Return _operador.ConsultarResponsablesTrabajoASerRevisadoInternas(idTrabajoAudCandidato, idResponsable, annofiscal, idEmpresa)
    End Function
    ''' <summary>
    ''' Deletes by audit type, company, fiscal year and job id, and returns whatever integer the DAO
    ''' reports. Nothing is wrapped in a transaction here.
    ''' </summary>
    Public Function EliminarTrabajosAuditoriaSeleccionados(ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajoAuditoria As Integer) As Integer
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.EliminarTrabajosAuditoriaSeleccionados(idTipoAuditoria, idempresa, annoFiscal, idTrabajoAuditoria)

    End Function

    ''' <summary>
    ''' Inserts every row of TblTrabajosAuditoria under one BeginTran/CommitTran pair. The first
    ''' insert that throws stops the loop, rolls back, rethrows, and the connection is still closed.
    ''' </summary>
    Public Sub GuardarTrabajosAuditoriaSeleccionados(ByVal DsTrabajosAuditoria As DsTrabajosAuditoria, ByVal annofiscal As Integer)
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)

        'Obtengo el servicio de base de datos
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim idtrabajoauditoria As String

        Dim empresaseleccionada As String
        Dim idTipoAuditoria As Integer
        Dim idTrabajoAud As Integer


        Dim TblTrabajosAuditoriaRow As DsTrabajosAuditoria.TblTrabajosAuditoriaRow

        Try
            dataBase.BeginTran()
            For Each TblTrabajosAuditoriaRow In DsTrabajosAuditoria.TblTrabajosAuditoria.Rows

                ' Rows are inserted in table order, and the same annofiscal goes with each row.
                _operador.InsertarTrabajoAuditoriaSeleccionado(TblTrabajosAuditoriaRow, annofiscal)

                idTipoAuditoria = TblTrabajosAuditoriaRow.idTipoAuditoria
                idTrabajoAud = TblTrabajosAuditoriaRow.idTrabajoAuditoria
                empresaseleccionada = 1
                idtrabajoauditoria = TblTrabajosAuditoriaRow.idEmpresa

            Next

            ' Reached only if every insert returned without an exception.
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            ' Runs after both commit and rollback, so the connection is released on either path.
            dataBase.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Gives the same result as ConsultarTiemposEstimadosAuditoriaProgramada for the same
    ''' arguments, because both call the same DAO query.
    ''' </summary>
    Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(idTrabajoAudCandidato, annofiscal, idEmpresa)
    End Function
    ''' <summary>
    ''' Filters by the job id only. ConsultarTiemposEstimadosAuditoriaProgramadaExternas reaches
    ''' this same DAO query.
    ''' </summary>
    Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajoAudCandidato)
    End Function
    ''' <summary>
    ''' Objectives are read through the visit-programming DAO, keyed by the candidate job id alone.
    ''' </summary>
    Public Function ConsultarObjetivosPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
        Return _operador.ConsultarObjetivosTrabajoASerRevisado(idTrabajoAudCandidato)
    End Function
    ''' <summary>
    ''' Scope is read the same way as the objectives, through the visit-programming DAO.
    ''' </summary>
    Public Function ConsultarAlcancePorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
        Return _operador.ConsultarAlcanceTrabajoASerRevisado(idTrabajoAudCandidato)

    End Function

    ''' <summary>
    ''' Filters by job and responsible person only. The Internas variant above also takes the fiscal
    ''' year and company.
    ''' </summary>
    Public Function ConsultarResponsablesPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer, ByVal idREsponsable As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
        Return _operador.ConsultarResponsablesTrabajoASerRevisado(idTrabajoAudCandidato, idREsponsable)
    End Function

    ''' <summary>
    ''' Checks that the name is unique, derives the schedule and personnel cost for row 0 of
    ''' trabajo, saves it in a transaction and returns the id the DAO gives back. Only row 0 of
    ''' TblTrabajoAudCandidato is read or written, so the dataset must hold at least one row. The
    ''' signature puts idempresaAuditora before annoFiscal, the reverse of
    ''' GuardarDatosbasicosTrabajoCandidatoAud.
    ''' </summary>
    Public Function GuardarTrabajoCandidatoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal idempresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)

        Dim idTrabajoAudCandidato As Integer

        ' Looks for an existing job with the same audited company, name, auditing company and
        ' fiscal year before anything is written.
        Dim consultarTrabajoCandidato As DsTrabajoAudCandidato = _operador.ConsultarTrabajoPorNombrePorNombreyEmpresaAuditada(trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo, idempresaAuditora, annoFiscal)
        If consultarTrabajoCandidato.TblTrabajoAudCandidato.Count > 0 Then
            ' A match carrying the row's own id is the job being edited and is allowed. A match
            ' with another id is rejected: saving id 0 named X while id 15 already has that name
            ' throws ExceptionLogicaNegocio with the formatted message. Only the first returned
            ' row is compared.
            If (consultarTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato <> trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato) Then
                Dim _errorlogicaNegocio As ErrorLogicaNegocio
                Dim _exceptionLogicaNegocio As New ExceptionLogicaNegocio
                _errorlogicaNegocio = New ErrorLogicaNegocio
                _errorlogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorTrabajoCandidatoRepetidoPorNombre, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
                _exceptionLogicaNegocio.agregarError(_errorlogicaNegocio)
                Throw _exceptionLogicaNegocio

            End If
        End If

        ' The database service is fetched only after the check, so a rejected name never opens a
        ' transaction.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim duracionHoras As Decimal

        Dim semanas As Decimal

        Dim diasLaborales As Decimal

        Dim costosPersonal As Decimal
        Dim duracionSemana As Decimal
        Dim duracionDiasLaborales As Integer
        Dim diascalendarios As Integer
        Dim fechaFin As Date
        Try
            dataBase.BeginTran()

            ' Steps: duracionEstimada divided by horasDiariasLab, then by cantidadAuditores, then
            ' by 5 working days per week; that week count times 7 plus diasFeriados. Example: 80 /
            ' 8 = 10, 10 / 2 auditors = 5, 5 / 5 = 1 week, 1 * 7 + 2 holidays = 9. A zero divisor
            ' throws inside the Try, which rolls back.
            duracionHoras = (trabajo.TblTrabajoAudCandidato(0).duracionEstimada / trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            semanas = duracionHoras / trabajo.TblTrabajoAudCandidato(0).cantidadAuditores
            duracionSemana = (semanas / 5)
            costosPersonal = (duracionSemana * 7) + trabajo.TblTrabajoAudCandidato(0).diasFeriados
            ' Convert.ToInt32 rounds half to even, so 8.5 becomes 8 and 9.5 becomes 10. Here
            ' costosPersonal holds the calendar-day total, not money.
            duracionDiasLaborales = Convert.ToInt32(costosPersonal)

            ' DateAdd with DateInterval.Day adds calendar days, weekends included, so in the
            ' example fechaFin is fechaInicio plus 9 days.
            fechaFin = DateAdd(DateInterval.Day, duracionDiasLaborales, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            trabajo.TblTrabajoAudCandidato(0).fechaFin = fechaFin
            ' duracionDias receives the rounded per-auditor day count (5 in the example).
            ' diasCalendario receives the rounded total, which already includes holidays (9).
            trabajo.TblTrabajoAudCandidato(0).duracionDias = Convert.ToInt32(semanas)
            trabajo.TblTrabajoAudCandidato(0).duracionSemana = duracionSemana
            trabajo.TblTrabajoAudCandidato(0).diasCalendario = duracionDiasLaborales
            ' Personnel cost is valorHora times duracionEstimada and does not depend on the
            ' auditor count: 50 * 80 = 4000.
            trabajo.TblTrabajoAudCandidato(0).costosPersonal = (trabajo.TblTrabajoAudCandidato(0).valorHora * trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            'Invoco al método del componente de acceso a datos
            idTrabajoAudCandidato = _operador.GuardarTrabajoCanditadoAud(trabajo, dataBase)
            ' Commits after the DAO call, which received this same dataBase object.
            dataBase.CommitTran()
        Catch ex As Exception
            ' The exception is rethrown to the caller after rollback. The derived fields already
            ' written into trabajo stay in the in-memory dataset.
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try

        ' Reached only after a commit, since every failure is rethrown.
        Return idTrabajoAudCandidato
    End Function
    ''' <summary>
    ''' Saves a candidate job for the process flow. The duplicate lookup uses only the audited
    ''' company and name. The schedule ignores cantidadAuditores and leaves costosPersonal
    ''' untouched, but it stores a second end date that adds holidays.
    ''' </summary>
    Public Function GuardarTrabajoCandidatoAudProceso(ByVal trabajo As DsTrabajoAudCandidato) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Dim idTrabajoAudCandidato As Integer

        ' The lookup has no fiscal-year or auditing-company key. The same id rule as in
        ' GuardarTrabajoCandidatoAud decides whether ExceptionLogicaNegocio is thrown.
        Dim consultarTrabajoCandidato As DsTrabajoAudCandidato = _operador.ConsultarTrabajoPorNombrePorNombreyEmpresaAuditadaProceso(trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
        If consultarTrabajoCandidato.TblTrabajoAudCandidato.Count > 0 Then
            If (consultarTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato <> trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato) Then
                Dim _errorlogicaNegocio As ErrorLogicaNegocio
                Dim _exceptionLogicaNegocio As New ExceptionLogicaNegocio
                _errorlogicaNegocio = New ErrorLogicaNegocio
                _errorlogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorTrabajoCandidatoRepetidoPorNombre, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
                _exceptionLogicaNegocio.agregarError(_errorlogicaNegocio)
                Throw _exceptionLogicaNegocio

            End If
        End If
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim duracionHoras As Decimal
        Dim semanas As Decimal
        Dim diasLaborales As Decimal
        Dim costosPersonal As Decimal
        Dim duracionSemana As Decimal
        Dim duracionDiasLaborales As Integer
        Dim diascalendarios As Integer
        Dim fechaFin As Date
        Dim fechafinconferiado As Date

        Try
            dataBase.BeginTran()
            ' Working days are duracionEstimada / horasDiariasLab, spread over 5-day weeks of 7
            ' calendar days: 120 / 8 = 15, 15 / 5 * 7 = 21.
            duracionHoras = (trabajo.TblTrabajoAudCandidato(0).duracionEstimada / trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            duracionSemana = (semanas / 5)
            diasLaborales = (duracionHoras / 5) * 7
            ' Half-to-even rounding applies: 7.5 working days give 10.5, which becomes 10.
            duracionDiasLaborales = Convert.ToInt32(diasLaborales)
            fechaFin = DateAdd(DateInterval.Day, duracionDiasLaborales, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            duracionDiasLaborales = Convert.ToInt32(diasLaborales)
            ' Holidays are added only to this second date: with 21 days and 3 diasFeriados,
            ' fechaFin is fechaInicio + 21 and fechaFinConFeriados is fechaInicio + 24.
            fechafinconferiado = DateAdd(DateInterval.Day, duracionDiasLaborales + trabajo.TblTrabajoAudCandidato(0).diasFeriados, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            Dim prueba As String
            prueba = Convert.ToString(fechaFin)
            trabajo.TblTrabajoAudCandidato(0).fechaFin = fechaFin
            ' duracionDias gets the rounded working days (15). duracionSemana is the span
            ' including holidays divided by 7, that is (21 + 3) / 7.
            trabajo.TblTrabajoAudCandidato(0).duracionDias = Convert.ToInt32(duracionHoras)
            trabajo.TblTrabajoAudCandidato(0).duracionSemana = (duracionDiasLaborales + trabajo.TblTrabajoAudCandidato(0).diasFeriados) / 7
            ' diasCalendario leaves holidays out here. In GuardarTrabajoCandidatoAud the holidays
            ' are already inside the rounded total.
            trabajo.TblTrabajoAudCandidato(0).diasCalendario = duracionDiasLaborales
            trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados = fechafinconferiado
            'Invoco al método del componente de acceso a datos
            idTrabajoAudCandidato = _operador.GuardarTrabajoCanditadoAudProceso(trabajo, dataBase)
            ' Commits after the DAO's process save, which received this same dataBase object.
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try
        ' Holds the id from the DAO; the method only gets here after a commit.
        Return idTrabajoAudCandidato
    End Function
    ''' <summary>
    ''' Uses the same schedule formulas as GuardarTrabajoCandidatoAudProceso, but runs no
    ''' duplicate-name check. It passes annofiscal and idempresaAuditora to the DAO's Internas save.
    ''' </summary>
    Public Function GuardarDatosbasicosTrabajoCandidatoAudInternas(ByVal trabajo As DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Dim idTrabajoAudCandidato As Integer
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim duracionHoras As Decimal
        Dim semanas As Decimal
        Dim diasLaborales As Decimal
        Dim costosPersonal As Decimal
        Dim duracionSemana As Decimal
        Dim duracionDiasLaborales As Integer
        Dim diascalendarios As Integer
        Dim fechaFin As Date
        Dim fechafinconferiado As Date
        Try
            dataBase.BeginTran()
            ' Example: duracionEstimada 40 with horasDiariasLab 8 gives 5 working days, and 5 / 5
            ' * 7 = 7 calendar days.
            duracionHoras = (trabajo.TblTrabajoAudCandidato(0).duracionEstimada / trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            duracionSemana = (semanas / 5)
            diasLaborales = (duracionHoras / 5) * 7
            duracionDiasLaborales = Convert.ToInt32(diasLaborales)
            fechaFin = DateAdd(DateInterval.Day, duracionDiasLaborales, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            duracionDiasLaborales = Convert.ToInt32(diasLaborales)
            ' With 1 holiday in the example, fechaFin is fechaInicio + 7 and fechaFinConFeriados
            ' is fechaInicio + 8.
            fechafinconferiado = DateAdd(DateInterval.Day, duracionDiasLaborales + trabajo.TblTrabajoAudCandidato(0).diasFeriados, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            Dim prueba As String
            prueba = Convert.ToString(fechaFin)
            trabajo.TblTrabajoAudCandidato(0).fechaFin = fechaFin
            trabajo.TblTrabajoAudCandidato(0).duracionDias = Convert.ToInt32(duracionHoras)
            ' In the example this is (7 + 1) / 7, the span with holidays measured in weeks.
            trabajo.TblTrabajoAudCandidato(0).duracionSemana = (duracionDiasLaborales + trabajo.TblTrabajoAudCandidato(0).diasFeriados) / 7

            ' Excludes holidays, matching the process variant.
            trabajo.TblTrabajoAudCandidato(0).diasCalendario = duracionDiasLaborales
            trabajo.TblTrabajoAudCandidato(0).fechaFinConFeriados = fechafinconferiado
            'Invoco al método del componente de acceso a datos
            idTrabajoAudCandidato = _operador.GuardarDatosbasicosTrabajoCandidatoAudInternas(trabajo, dataBase, annofiscal, idempresaAuditora)
            ' Commits only after the DAO returns. Failures roll back and are rethrown, and the
            ' dataset keeps the derived fields.
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try
        Return idTrabajoAudCandidato
    End Function
    ''' <summary>
    ''' Uses the same duplicate check and formulas as GuardarTrabajoCandidatoAud, with annofiscal
    ''' placed before idempresaAuditora in the signature. It saves through the DAO's
    ''' GuardarDatosbasicosTrabajoCandidatoAud, which also receives both values.
    ''' </summary>
    Public Function GuardarDatosbasicosTrabajoCandidatoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)


        Dim idTrabajoAudCandidato As Integer

        ' Uses the same four lookup keys as GuardarTrabajoCandidatoAud, so both methods reject the
        ' same names.
        Dim consultarTrabajoCandidato As DsTrabajoAudCandidato = _operador.ConsultarTrabajoPorNombrePorNombreyEmpresaAuditada(trabajo.TblTrabajoAudCandidato(0).idEmpresaAuditada, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo, idempresaAuditora, annofiscal)
        If consultarTrabajoCandidato.TblTrabajoAudCandidato.Count > 0 Then
            If (consultarTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato <> trabajo.TblTrabajoAudCandidato(0).idTrabajoAudCandidato) Then
                Dim _errorlogicaNegocio As ErrorLogicaNegocio
                Dim _exceptionLogicaNegocio As New ExceptionLogicaNegocio
                _errorlogicaNegocio = New ErrorLogicaNegocio
                _errorlogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorTrabajoCandidatoRepetidoPorNombre, trabajo.TblTrabajoAudCandidato(0).nombreTrabajo)
                _exceptionLogicaNegocio.agregarError(_errorlogicaNegocio)
                Throw _exceptionLogicaNegocio

            End If
        End If


        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim duracionHoras As Decimal

        Dim semanas As Decimal

        Dim diasLaborales As Decimal

        Dim costosPersonal As Decimal
        Dim duracionSemana As Decimal
        Dim duracionDiasLaborales As Integer
        Dim diascalendarios As Integer
        Dim fechaFin As Date
        Try
            dataBase.BeginTran()

            duracionHoras = (trabajo.TblTrabajoAudCandidato(0).duracionEstimada / trabajo.TblTrabajoAudCandidato(0).horasDiariasLab)
            ' Example with 3 auditors: 90 / 6 hours = 15, 15 / 3 = 5, 5 / 5 = 1 week, 1 * 7 + 0
            ' holidays = 7 calendar days.
            semanas = duracionHoras / trabajo.TblTrabajoAudCandidato(0).cantidadAuditores
            duracionSemana = (semanas / 5)
            costosPersonal = (duracionSemana * 7) + trabajo.TblTrabajoAudCandidato(0).diasFeriados
            ' Holidays are already inside this rounded total, so diasCalendario includes them.
            duracionDiasLaborales = Convert.ToInt32(costosPersonal)

            fechaFin = DateAdd(DateInterval.Day, duracionDiasLaborales, trabajo.TblTrabajoAudCandidato(0).fechaInicio)
            Dim prueba As String
            prueba = Convert.ToString(fechaFin)
            trabajo.TblTrabajoAudCandidato(0).fechaFin = fechaFin
            trabajo.TblTrabajoAudCandidato(0).duracionDias = Convert.ToInt32(semanas)
            trabajo.TblTrabajoAudCandidato(0).duracionSemana = duracionSemana
            trabajo.TblTrabajoAudCandidato(0).diasCalendario = duracionDiasLaborales
            ' Cost is valorHora times duracionEstimada, for example 40 * 90 = 3600, whatever the
            ' number of auditors.
            trabajo.TblTrabajoAudCandidato(0).costosPersonal = (trabajo.TblTrabajoAudCandidato(0).valorHora * trabajo.TblTrabajoAudCandidato(0).duracionEstimada)
            'Invoco al método del componente de acceso a datos
            idTrabajoAudCandidato = _operador.GuardarDatosbasicosTrabajoCandidatoAud(trabajo, dataBase, annofiscal, idempresaAuditora)
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try
        ' Returned only after a successful commit.
        Return idTrabajoAudCandidato
    End Function

    ''' <summary>
    ''' Calls the same process query as ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso, so
    ''' both return the same data.
    ''' </summary>
    Public Function ConsultarTiemposEstimadosAuditoriaProgramada(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(idTrabajoAudCandidato, annofiscal, idEmpresa)
    End Function
    ''' <summary>
    ''' Calls the one-argument DAO query, so the result depends only on idTrabajoAudCandidato and
    ''' matches ConsultarDatosBasicosTrabajoCandidatoAuditoria.
    ''' </summary>
    Public Function ConsultarTiemposEstimadosAuditoriaProgramadaExternas(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Return _operador.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajoAudCandidato)
    End Function
    ''' <summary>
    ''' Saves the responsible-auditor dataset in one transaction, with the same rollback, rethrow
    ''' and close handling as the other saves.
    ''' </summary>
    Public Function GuardarAuditorPorTrabajoCandAuditoria(ByVal auditor As DsResponsablesTrabajo) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Dim resultado As DsResponsablesTrabajo = Nothing

        'Obtengo el servicio de base de datos
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            dataBase.BeginTran()

            'Invoco al método del componente de acceso a datos
            _operador.GuardarAuditoresPorTrabajoCandAuditoria(auditor, dataBase)
            ' Commits once the DAO, given this dataBase object, has saved the auditors.
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same transaction pattern as GuardarAuditorPorTrabajoCandAuditoria, but also passes the
    ''' fiscal year and company to the DAO's Internas save.
    ''' </summary>
    Public Function GuardarAuditorPorTrabajoCandAuditoriaInternas(ByVal auditor As DsResponsablesTrabajo, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Dim resultado As DsResponsablesTrabajo = Nothing

        'Obtengo el servicio de base de datos
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            dataBase.BeginTran()

            'Invoco al método del componente de acceso a datos
            _operador.GuardarAuditoresPorTrabajoCandAuditoriaInternas(auditor, dataBase, annofiscal, idEmpresa)
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            dataBase.Close()
        End Try
    End Function

    ''' <summary>
    ''' Saves the other-expenses dataset in a transaction through the DAO's
    ''' GuardarOtrosGastosExternas. The matching read, ConsultarGastosExternas, goes through the
    ''' visit-programming DAO instead.
    ''' </summary>
    Public Function GuardarOtrosGastosPorTrabajoCandAuditoria(ByVal otros As DsOtrosGastos) As Integer
        'Obtengo una instancia del componente de acceso a datos
        Dim _operador As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        Dim resultado As DsOtrosGastos = Nothing

        'Obtengo el servicio de base de datos
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            dataBase.BeginTran()

            'Invoco al método del componente de acceso a datos
            _operador.GuardarOtrosGastosExternas(otros, dataBase)
            dataBase.CommitTran()
        Catch ex As Exception
            dataBase.RollbackTran()
            Throw ex
        Finally
            ' Closes the connection after commit or rollback.
            dataBase.Close()
        End Try
    End Function
End Class
End Namespace
