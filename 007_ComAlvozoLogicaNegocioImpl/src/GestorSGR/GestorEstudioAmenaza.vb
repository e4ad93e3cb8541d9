' Business logic for the threats of a risk study, served through one shared instance. It validates
' and saves a threat together with its asset, vulnerability, agent, area and scenario links. It
' derives inherent and post-control risk from frequency and loss-range lookups. It also flags rows
' as finished for the screens. Data moves from typed datasets into DAOs, mostly obtained from
' LocalizadorAccesoDatos, and most writes use an IDataBase with BeginTran, then CommitTran or
' RollbackTran and rethrow, then Close in Finally. Several queries end by moving a step of the
' MetodologiaSistemaGestionDeRiesgos state machine to EnProceso or Terminado, so they must run
' after the data they inspect is saved.
Imports Com.Alvozo.Core.MaquinaDeEstados
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl.GestorConfiguracion
Imports System.Data
Namespace GestorSGR
''' <summary>
''' Holds no instance fields; every method fetches its DAOs and database handle per call. Flags such
''' as terminado and Estado that the query methods set are changed only on the returned dataset and
''' are not written back.
''' </summary>
Public Class GestorEstudioAmenaza


    'atributo para almacenar la instancia
    Private Shared instance As GestorEstudioAmenaza = Nothing

    'metodo para obtener la instancia del singleton
    Public Shared Function getInstance() As GestorEstudioAmenaza
        ' Builds the instance lazily on the first call; every later call returns that same object.
        If IsNothing(instance) Then
            instance = New GestorEstudioAmenaza()
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Private, so getInstance is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Guarda la amenaza seleccionada junto con sus relaciones
    ''' </summary>
    ''' <param name="estudioAmenaza"></param>
    ''' <param name="dsEstudioAmenazaVulnerabilidad"></param>
    ''' <param name="dsEstudioAmenazaAgente"></param>
    ''' <param name="dsEstudioAmenazaActivo"></param>
    ''' <param name="dsEstudioAmenazaArea"></param>
    ''' <param name="dsEstudioAmenazaEscenario"></param>
    ''' <param name="TablaEvaluar">Tabla a evaluar</param>
    ''' <remarks></remarks>
    Public Sub GuardarEstudioAmenaza(ByVal estudioAmenaza As DsEstudioAmenaza, ByVal dsEstudioAmenazaVulnerabilidad As DsEstudioAmenazaVulnerabilidad, ByVal dsEstudioAmenazaAgente As DsEstudioAmenazaAgente, ByVal dsEstudioAmenazaActivo As DsEstudioAmenazaActivo, ByVal dsEstudioAmenazaArea As DsEstudioAmenazaArea, ByVal dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario, ByVal TablaEvaluar As String)
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim dao As IDaoEstudio
        Dim db As IDataBase
        Dim gestorEstudioAmenazaVulnerabilidad As GestorEstudioAmenazaVulnerabilidad = GestorEstudioAmenazaVulnerabilidad.getInstance()
        Dim gestorEstudioAmenazaActivo As GestorEstudioAmenazaActivo
        Dim gestorEstudioAmenazaAgente As GestorEstudioAmenazaAgente = GestorEstudioAmenazaAgente.getInstance()
        Dim gestorEstudioAmenazaArea As GestorEstudioAmenazaArea = GestorEstudioAmenazaArea.getInstance()
        Dim gestotEstudioAmenazaEscenario As GestorEstudioAmenazaEscenario = GestorEstudioAmenazaEscenario.getInstance()
        Dim gestorRangoPerdida As GestorRangoPerdida = GestorRangoPerdida.getInstance()
        ' Stays 0 unless the Activo case or the range check below sums the impacted assets.
        ' Whatever value it ends with is written to valorTotalActivo before saving.
        Dim valorTotalActivosImpactados As Decimal = 0
        gestorEstudioAmenazaActivo = GestorEstudioAmenazaActivo.getInstance()
        ' TablaEvaluar names the tab being saved and picks which required data is checked. A value
        ' matching no case skips this validation, but the range check and risk calculation below
        ' still run. Each failure throws an ExceptionLogicaNegocio carrying a single
        ' ErrorLogicaNegocio with a resource message, before any database work starts.
        Select Case TablaEvaluar
            Case "Activo"
                ' An asset tab with no rows is rejected. Otherwise the asset total is computed
                ' here, so it is stored even when no loss range has been chosen yet.
                If dsEstudioAmenazaActivo.TblEstudioAmenazaActivo.Rows.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinActivoImpactado)
                    ex.agregarError(err)
                    Throw ex
                Else
                    valorTotalActivosImpactados = gestorEstudioAmenazaActivo.ObtenerTotalActivosImpactados(dsEstudioAmenazaActivo)
                End If
            Case "Vulnerabilidad"

                ' The vulnerability tab needs at least one vulnerability row and a chosen
                ' frequency, checked in that order.
                If dsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidad.Rows.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinVulnerabilidad)
                    ex.agregarError(err)
                    Throw ex
                End If

                ' The frequency is read from row 0, so the threat dataset must hold at least one
                ' row. An idFrecuencia of 0 means no frequency was picked.
                If estudioAmenaza.TblEstudioAmenaza(0).idFrecuencia = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinFrecuencia)
                    ex.agregarError(err)
                    Throw ex
                End If
            Case "Agente"
                If dsEstudioAmenazaAgente.TblEstudioAmenazaAgente.Rows.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinAgente)
                    ex.agregarError(err)
                    Throw ex
                End If
            ' The Fuente tab requires both areas and scenarios. Further down, the two are saved
            ' only as a pair.
            Case "Fuente"
                If dsEstudioAmenazaArea.TblEstudioAmenazaArea.Rows.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinArea)
                    ex.agregarError(err)
                    Throw ex
                End If
                ' Checked only after the area check passes, so an empty area table is always the
                ' error reported first.
                If dsEstudioAmenazaEscenario.TblEstudioAmenazaEscenario.Rows.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinEscenario)
                    ex.agregarError(err)
                    Throw ex
                End If
            Case "Rango"
                ' A chosen range (idRango not 0) with no assets gets its own message, and a
                ' missing range gets another. With a range and at least one asset, neither branch
                ' fires and the amount check below decides.
                If estudioAmenaza.TblEstudioAmenaza(0).idRango <> 0 And dsEstudioAmenazaActivo.TblEstudioAmenazaActivo.Count = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorNoRangoSinActivos)
                    ex.agregarError(err)
                    Throw ex
                ElseIf estudioAmenaza.TblEstudioAmenaza(0).idRango = 0 Then
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                    Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.DocumentacionSinRango)
                    ex.agregarError(err)
                    Throw ex
                End If
        End Select

        ' Runs for every tab, not just Rango. Whenever a range is set and assets exist, the total
        ' is recomputed and compared with the lower bound of the range chosen for the company's
        ' economic impact.
        If estudioAmenaza.TblEstudioAmenaza(0).idRango <> 0 And dsEstudioAmenazaActivo.TblEstudioAmenazaActivo.Count <> 0 Then
            valorTotalActivosImpactados = gestorEstudioAmenazaActivo.ObtenerTotalActivosImpactados(dsEstudioAmenazaActivo)
            Dim daoRangoPerdida As New DaoRangoPerdida
            ' ImpactoEconomicoSeleccionado yields the id that CargarRango loads. Only row 0 of
            ' that range is used afterwards.
            Dim idValorImpacto As Integer = daoRangoPerdida.ImpactoEconomicoSeleccionado(estudioAmenaza.TblEstudioAmenaza(0).idEmpresa, estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
            Dim dsRangoPerdida As DsRangoPerdida = gestorRangoPerdida.CargarRango(idValorImpacto)
            ' The bound is scaled by 1,000,000 before comparing. Example: valorInicial 2 gives a
            ' threshold of 2,000,000. A total of 1,500,000 or exactly 2,000,000 is rejected
            ' because the test is <=, while 2,500,000 passes.
            If valorTotalActivosImpactados <= dsRangoPerdida.TblRangoPerdida(0).valorInicial * 1000000.0 Then
                Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                ' The message receives the total formatted with no decimals and the threshold
                ' formatted with -1 digits, which FormatNumber treats as the regional default. A
                ' trailing 0 is passed as a further format argument.
                err.Descripcion = String.Format(My.Resources.DescripcionErrores.SumatoriaActivosFueraDeRango, FormatNumber(valorTotalActivosImpactados, 0), FormatNumber(dsRangoPerdida.TblRangoPerdida(0).valorInicial * 1000000, -1), 0)
                ex.agregarError(err)
                Throw ex
            End If
        End If

        ' Inherent risk needs both a frequency and a range. Otherwise idRiesgoInherente is reset
        ' to 0, so a threat that has lost either value does not keep a risk computed earlier.
        If estudioAmenaza.TblEstudioAmenaza(0).idFrecuencia <> 0 And estudioAmenaza.TblEstudioAmenaza(0).idRango <> 0 Then
            Dim idRiesgoInherente As Integer = GuardarRiesgoInherente(estudioAmenaza)
            estudioAmenaza.TblEstudioAmenaza(0).idRiesgoInherente = idRiesgoInherente
        Else
            estudioAmenaza.TblEstudioAmenaza(0).idRiesgoInherente = 0
        End If

        ' The DAOs and the database handle are obtained only after all validation and the risk
        ' lookup have passed, so a rejected save never opens a transaction.
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        dao = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)
        ' Set on the threat row before the DAO call, so the stored value is the total checked
        ' above. When no range check ran, it is the Activo-tab sum or 0.
        estudioAmenaza.TblEstudioAmenaza(0).valorTotalActivo = valorTotalActivosImpactados

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The threat and its relations are written in one transaction, and db is closed in
        ' Finally.
        Try
            db.BeginTran()
            Dim idEstudio As Integer
            Dim idEstudioAmenaza As Long
            idEstudio = estudioAmenaza.TblEstudioAmenaza(0).idEstudio
            ' The threat row is written first. Every relation manager then receives the same db,
            ' so the threat and all its links commit or roll back together.
            idEstudioAmenaza = daoEstudioAmenaza.GuardarEstudioAmenaza(estudioAmenaza, db)
            ' Each relation table is handed on only when it has rows. An empty table is not passed
            ' to its manager at all, so this method leaves those relations untouched.
            If dsEstudioAmenazaActivo.TblEstudioAmenazaActivo.Rows.Count > 0 Then
                gestorEstudioAmenazaActivo.GuardarRelacionAmenazaActivo(dsEstudioAmenazaActivo, db)
            End If
            If dsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidad.Rows.Count > 0 Then
                gestorEstudioAmenazaVulnerabilidad.GuardarRelacionAmenazaVulnerabilidad(dsEstudioAmenazaVulnerabilidad, db)
            End If
            If dsEstudioAmenazaAgente.TblEstudioAmenazaAgente.Rows.Count > 0 Then
                gestorEstudioAmenazaAgente.GuardarRelacionAmenazaAgente(dsEstudioAmenazaAgente, db)
            End If
            ' Area and scenario links are written as a pair. If either table is empty, neither is
            ' saved, even when the other one has rows.
            If dsEstudioAmenazaArea.TblEstudioAmenazaArea.Rows.Count > 0 And dsEstudioAmenazaEscenario.TblEstudioAmenazaEscenario.Rows.Count > 0 Then
                gestorEstudioAmenazaArea.GuardarRelacionAmenazaArea(dsEstudioAmenazaArea, db)
                gestotEstudioAmenazaEscenario.GuardarRelacionAmenazaEscenario(dsEstudioAmenazaEscenario, db)
            End If


            db.CommitTran()

        Catch ex As Exception
            ' Rollback undoes the threat row and any relations already written before the failure.
            ' The caught exception is then thrown again to the caller.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try

        ' Runs after commit and close, so the scenario check sees the relations just saved. A
        ' failure here still reaches the caller even though the threat is already stored.
        ConsultarEscenariosSinRelacionar(estudioAmenaza.TblEstudioAmenaza(0).idEmpresa, estudioAmenaza.TblEstudioAmenaza(0).idEstudio)
    End Sub

    ''' <summary>
    ''' Consulta los escenarios que no tienen relacion con amenazas
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la empresa</param>
    ''' <param name="idEstudio">Identificador del actual estudio</param>
    ''' <remarks></remarks>
    Private Sub ConsultarEscenariosSinRelacionar(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        ' Uses DAOs built directly instead of the locator. The sitemap states are updated only
        ' when the study still has scenarios with no threat linked; otherwise nothing changes.
        Dim dao As New DaoEstudioAmenazaEscenario
        Dim dsEscenario As DataSet
        dsEscenario = dao.EscenarioSinAmenaza(idEstudio)
        ' An empty first table means every scenario already has a threat, so no state update is
        ' made.
        If dsEscenario.Tables(0).Rows.Count > 0 Then
            Dim sitemap As New SiteMapDao
            sitemap.ActualizarEstados(idEmpresa, idEstudio, "T", "04040301", "04040305")
        End If

    End Sub


    ''' <summary>
    ''' Consulta la informacion de la amenaza seleccionada para un estudio
    ''' </summary>
    ''' <param name="idEstudio">identificador del estudio</param>
    ''' <returns>DsEstudioAmenaza</returns>
    ''' <remarks></remarks>
    Public Function ConsultarEstudioAmenazaPoridEstudio(ByVal idEstudio As Integer) As DsEstudioAmenaza

        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim daoEstudioAmenazaAgente As IDaoEstudioAmenazaAgente
        Dim daoEstudioAmenazaActivo As IDaoEstudioAmenazaActivo
        Dim daoEstudioAmenazaEscenario As IDaoEstudioAmenazaEscenario
        Dim daoEstudioAmenazaArea As IDaoEstudioAmenazaArea
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        daoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
        daoEstudioAmenazaActivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaActivo), IDaoEstudioAmenazaActivo)
        daoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        daoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)

        ' The query returns every threat of the study. The loop below adds the completion flag
        ' that the screens show.
        Dim estudioAmenaza As DsEstudioAmenaza = daoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudio(idEstudio)

        Dim idEstudioAmenaza As Integer
        Dim cantidadga As Integer
        Dim cantidadea As Integer
        Dim cantidadea1 As Integer
        Dim cantidadea2 As Integer

        Dim fila As DsEstudioAmenaza.TblEstudioAmenazaRow

        ' Four count queries run for each threat row, so the number of database calls grows with
        ' the number of threats in the study.
        For Each fila In estudioAmenaza.TblEstudioAmenaza.Rows

            idEstudioAmenaza = fila.idEstudioAmenaza
            cantidadga = daoEstudioAmenazaAgente.ContarIdEstudioAmenazaEnEstudioAmenazaAgente(idEstudioAmenaza)
            cantidadea = daoEstudioAmenazaActivo.ContarIdEstudioAmenazaEnEstudioAmenazaActivo(idEstudioAmenaza)
            cantidadea1 = daoEstudioAmenazaEscenario.ContarIdEstudioAmenazaEnEstudioAmenazaEscenario(idEstudioAmenaza)
            cantidadea2 = daoEstudioAmenazaArea.ContarIdEstudioAmenazaEnEstudioAmenazaArea(idEstudioAmenaza)


            ' A row is flagged terminado only when all four relation counts are non-zero and both
            ' frequency and range are set; otherwise it keeps the query's value. Example: counts
            ' 2, 1, 3 and 1 with idFrecuencia 5 and idRango 0 leave the row unflagged.
            If cantidadga <> 0 AndAlso cantidadea <> 0 AndAlso cantidadea1 <> 0 AndAlso cantidadea2 <> 0 AndAlso fila.idFrecuencia <> 0 AndAlso fila.idRango <> 0 Then
                fila.terminado = True
            End If

        Next

        Return estudioAmenaza

    End Function

    ''' <summary>
    ''' Consulta la informacion de la amenaza seleccionada para un estudio
    ''' </summary>
    ''' <param name="idEstudioAmenaza">identificador de la amenaza del estudio</param>
    ''' <returns>DsEstudioAmenaza</returns>
    ''' <remarks></remarks>
    Public Function ConsultarEstudioAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza

        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        ' Single lookup by the threat's own id. It does not compute the completion flag that
        ' ConsultarEstudioAmenazaPoridEstudio adds.
        Return daoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
    End Function

    ''' <summary>
    ''' Derives the inherent risk id through three lookups. The frequency gives idProbabilidad, the
    ''' loss range gives idImpacto, and that pair selects a row of the risk matrix. Callers must
    ''' ensure that idFrecuencia and idRango are both non-zero.
    ''' </summary>
    Private Function GuardarRiesgoInherente(ByVal estudioAmenaza As DsEstudioAmenaza) As Integer
        'Obtener instancia dao configuracion de riesgo inherente
        Dim daoFrecuenciaAmenaza As IDaoFrecuenciaAmenaza
        daoFrecuenciaAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAmenaza), IDaoFrecuenciaAmenaza)

        Dim daoRangoPerdida As IDaoRangoPerdida
        daoRangoPerdida = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida), IDaoRangoPerdida)

        Dim daoRiesgoInherente As IDaoRiesgoInherente
        daoRiesgoInherente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoInherente), IDaoRiesgoInherente)

        Dim dsFrecuenciaAmenaza As DsFrecuenciaOcurrencia
        dsFrecuenciaAmenaza = daoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridFrecuencia(estudioAmenaza.TblEstudioAmenaza(0).idFrecuencia)

        ' Only row 0 of each lookup is read, so a missing configuration row fails on indexing
        ' instead of yielding 0.
        Dim idProbabilidad As Integer = dsFrecuenciaAmenaza.TblFrecuenciaOcurrenciaEmpresa(0).idProbabilidad


        Dim dsRangoPerdida As DsRangoPerdida
        dsRangoPerdida = daoRangoPerdida.ConsultarRangoPerdidasPoridRango(estudioAmenaza.TblEstudioAmenaza(0).idRango)

        Dim idImpacto As Integer = dsRangoPerdida.TblRangoPerdida(0).idImpacto

        Dim dsRiesgoInherente As DsRiesgoInherente = daoRiesgoInherente.ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(idProbabilidad, idImpacto)

        ' The id of the matched risk-matrix row is returned, and the caller stores it as
        ' idRiesgoInherente.
        Return dsRiesgoInherente.TblRiesgoInherente(0).idRiesgo

    End Function

    ''' <summary>
    ''' Returns the DAO result unchanged. The DAO receives idEstudio first and idAgente second.
    ''' </summary>
    Public Function ConsultarAmenazasPorAgenteGenerador(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenaza
        Dim daoEstudioAgente As IDaoEstudioAgente
        daoEstudioAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgente), IDaoEstudioAgente)

        Return daoEstudioAgente.ConsultarAmenazasPoridAgenteGeneradorAndidEstudio(idEstudio, idAgente)
    End Function


    Public Function ConsultarAmenazasPorAgenteGeneradorAndSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsEstudioAmenaza
        Dim daoEstudioAgenteSegmento As IDaoEstudioAgenteSegmento
        daoEstudioAgenteSegmento = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgenteSegmento), IDaoEstudioAgenteSegmento)

        Return daoEstudioAgenteSegmento.ConsultarAmenazasPoridAgenteGeneradorAndidSegmentoAndidEstudio(idEstudio, idAgente, idSegmento)
    End Function

    ''' <summary>
    ''' Marks as selected every threat whose inherent risk is not 1, then flags each row terminado
    ''' when it has at least one alternative. When actualizarEstado is set, it then recomputes the
    ''' SeleccionAlternativaTratamientoAmenaza step. The returned rows come from the query made
    ''' before the update, so their seleccion values do not reflect it.
    ''' </summary>
    Public Function ConsultarAmenazasAndRiesgoInherentePorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim daoEstudioAlternativa As IDaoEstudioAmenazaAlternativa
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        daoEstudioAlternativa = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAlternativa), IDaoEstudioAmenazaAlternativa)
        Dim db As IDataBase
        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim estudioAmenaza As DsEstudioAmenaza
        estudioAmenaza = New DsEstudioAmenaza

        Dim idEstudioAmenaza As Integer
        Dim seleccion As Boolean
        Dim cantidaodea As Integer
        Dim contador As Integer = 0
        Dim dsEstudioAmenaza As DsEstudioAmenaza
        dsEstudioAmenaza = daoEstudioAmenaza.ConsultarAmenazasAndRiesgoInherentePorEstudio(idEmpresa, idEstudio)


        Try
            db.BeginTran()
        ' All selection updates share one transaction, so a failure on any threat also rolls back
        ' the ones written before it.
        For Each fi As DsEstudioAmenaza.TblEstudioAmenazaRow In dsEstudioAmenaza.TblEstudioAmenaza
            If fi.riesgoInherente <> 1 Then
                ' A scratch dataset carries the values to the DAO. A row is appended for each
                ' qualifying threat, and row 0 receives the id and seleccion = True before being
                ' passed on.
                estudioAmenaza.TblEstudioAmenaza.AddTblEstudioAmenazaRow(estudioAmenaza.TblEstudioAmenaza.NewTblEstudioAmenazaRow)
                idEstudioAmenaza = fi.idEstudioAmenaza
                seleccion = True
                estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza = idEstudioAmenaza
                estudioAmenaza.TblEstudioAmenaza(0).seleccion = seleccion
                daoEstudioAmenaza.ActualizarEstudioAmenazaConAmenazasSeleccionadas(estudioAmenaza.TblEstudioAmenaza(0), db)
            End If
        Next
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try

        ' Runs after the transaction closes. terminado is set explicitly either way, so the flag
        ' depends only on whether the alternative count is non-zero.
        For Each fe As DsEstudioAmenaza.TblEstudioAmenazaRow In dsEstudioAmenaza.TblEstudioAmenaza
            idEstudioAmenaza = fe.idEstudioAmenaza
            cantidaodea = daoEstudioAlternativa.ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa(idEstudioAmenaza)
            If cantidaodea <> 0 Then
                fe.terminado = True
            Else
                fe.terminado = False
            End If
        Next

        ' The state update reads the terminado flags set just above, so this call must stay after
        ' that loop.
        If actualizarEstado Then
            EstablecerEstadoDeSeleccionAlernativaPorAmenaza(idEmpresa, idEstudio, dsEstudioAmenaza)
        End If

        Return dsEstudioAmenaza
    End Function


    ''' <summary>
    ''' Counts the unfinished threats; if there is any, the step stays EnProceso. Only when every
    ''' threat is finished are the two checks consulted, and Terminado requires both to pass.
    ''' Example: four finished threats with ValidaSeleccion True and ValidaAmenazaControl False give
    ''' EnProceso. With no threat rows the counter is 0, and the result rests on the two checks
    ''' alone.
    ''' </summary>
    Protected Sub EstablecerEstadoDeSeleccionAlernativaPorAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal datosAmenaza As DsEstudioAmenaza)
        Dim contador As Integer = 0
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            For Each fila As DsEstudioAmenaza.TblEstudioAmenazaRow In datosAmenaza.TblEstudioAmenaza
                If fila.terminado = False Then
                    contador = contador + 1
                Else
                    contador = contador
                End If
            Next
            If contador <> 0 Then
                ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "SeleccionAlternativaTratamientoAmenaza", EstadoPosible.EnProceso, db)
            Else
                ' Both checks query through DAOs they build themselves, not through db, and only
                ' the state write uses the open transaction.
                If ValidaSeleccion(idEmpresa, idEstudio) = False Then
                    ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "SeleccionAlternativaTratamientoAmenaza", EstadoPosible.EnProceso, db)
                ElseIf ValidaAmenazaControl(idEmpresa, idEstudio) = False Then
                    ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "SeleccionAlternativaTratamientoAmenaza", EstadoPosible.EnProceso, db)
                Else
                    ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "SeleccionAlternativaTratamientoAmenaza", EstadoPosible.Terminado, db)
                End If
            End If
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Validar que se hayan seleccionado amenazas
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidaSeleccion(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As Boolean
        ' Valida que se hayan seleccionado amenazas, si no hay ninguna seleccion se devuelve falso
        Dim dao As New DaoEstudioAmenaza
        ' Any threat with inherent risk above 1 returns True at once. Otherwise the loop counts
        ' risk-1 threats that are not selected, and the result is True unless that count equals
        ' the total. Example: three risk-1 threats with two unselected gives 2 against 3, so True;
        ' all three unselected gives False. An empty result gives 0 = 0, so False.
        Dim ds As DsEstudioAmenaza = dao.ConsultarAmenazasAndRiesgoInherentePorEstudio(idEmpresa, idEstudio)
        Dim noSeleccion As Integer = 0
        Dim totalRecords As Integer = ds.Tables(0).Rows.Count()
        ' Values are read untyped from DataRow. Rows whose risk is neither above 1 nor equal to 1
        ' are never counted, so they weigh as selected.
        For Each row As DataRow In ds.Tables(0).Rows
            If row("riesgoInherente") > 1 Then
                ' si alguna amenaza tiene riesgo mayor a 1 se retorna verdadero
                Return True
            ElseIf row("riesgoInherente") = 1 And Not row("seleccion") Then
                noSeleccion = noSeleccion + 1
            End If
        Next
        ' si se validó por lo menos una selección retornar Verdadero
        Return noSeleccion <> totalRecords

    End Function

    ''' <summary>
    ''' Tiene como fin validar que todos los escenarios tengan relacion con una amenaza
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidaAmenazaControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As Boolean
        Dim dao As New DaoEstudioAmenazaControl
        ' Any returned row means some scenario has no linked threat and the check fails. An empty
        ' table passes.
        Dim ds As DataSet = dao.EscenariosSinAmenazas(idEmpresa, idEstudio)
        If ds.Tables(0).Rows.Count() > 0 Then
            ' Si hay algun escenario sin relacion a una amenaza
            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' Recibe una grilla con todas las amenazas y las pone en estado de seleccion true o al contrario para su siguiente averiguacion
    ''' </summary>
    ''' <param name="dsSeleccionAmenazas"></param>
    ''' <remarks></remarks>
    Public Sub GuardarSeleccionAmenazas(ByVal dsSeleccionAmenazas As DsEstudioAmenaza)

        ' Every grid row is written in one transaction. For each row whose seleccion is False, the
        ' threat's scenario evaluations are reset and its control relations are set to false, all
        ' on the same db.
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza

        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)

        Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)

        Dim daoEstudio As IDaoEstudio
        daoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)

        Dim dao As IDaoEstudioAmenaza
        dao = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim gestorEstudio As GestorEstudio

        gestorEstudio = GestorEstudio.getInstance()

        Try
            db.BeginTran()

            Dim row As DataRow
            Dim cont As Integer = 0

            ' cont walks TblEstudioAmenaza in step with Tables(0).Rows, so Tables(0) must be that
            ' table for the row written and the row tested to be the same threat.
            For Each row In dsSeleccionAmenazas.Tables(0).Rows
                daoEstudioAmenaza.ActualizarEstudioAmenazaConAmenazasSeleccionadas(row, db)
                ' Selected threats are only written. Unselected ones also lose their scenario
                ' evaluation values and their control links.
                If dsSeleccionAmenazas.TblEstudioAmenaza(cont).seleccion = False Then
                    ActualizarValoresDeAmenazaEnRelacionesConEscenarios(dsSeleccionAmenazas.TblEstudioAmenaza(cont).idEstudioAmenaza, db)
                    daoEstudioAmenazaControl.ActulizarRelacionesDeAmenazaConControlesEnFalso(dsSeleccionAmenazas.TblEstudioAmenaza(cont).idEstudioAmenaza, db)
                End If
                cont = cont + 1
            Next

            ' The study id comes from the first threat in the grid, so all rows are expected to
            ' belong to one study. An empty grid fails here and the transaction rolls back.
            Dim dsEstudioAmenaza As DsEstudioAmenaza = dao.ConsultarEstudioAmenazaPoridEstudioAmenazaConDb(dsSeleccionAmenazas.TblEstudioAmenaza(0).idEstudioAmenaza, db)

            ' ActualizarEstudioTerminado closes db, so the selection is committed before it.
            db.CommitTran()
            daoEstudio.ActualizarEstudioTerminado(dsEstudioAmenaza.TblEstudioAmenaza(0).idEstudio, False, db)

        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Cuando se cambia la seleccion de una amenaza, debe actualizarse en la realcio con los escenarios
    ''' </summary>
    ''' <param name="idEstudioAmenaza"></param>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Protected Sub ActualizarValoresDeAmenazaEnRelacionesConEscenarios(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase)
        ' Loads the threat only to learn its study id. Then, for each threat-scenario relation, it
        ' resets the PE evaluation fields and deletes that relation's control links. Everything
        ' runs on the caller's db, so the caller owns commit, rollback and close.
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        daoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
        Dim controlEscenario As IDaoEstudioEscenarioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenarioAmenazaControl), IDaoEstudioEscenarioAmenazaControl)
        Dim dsEstudioAmenaza As DsEstudioAmenaza
        Dim dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario
        Dim gestorEstudioControl As GestorEstudioControl = GestorEstudioControl.getInstance()
        Dim gestorEstudio As GestorEstudio = GestorEstudio.getInstance()
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        ' Reads through the caller's db, so the lookup takes part in the caller's transaction.
        dsEstudioAmenaza = daoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenazaConDb(idEstudioAmenaza, db)
        Dim idEstudio As Integer = dsEstudioAmenaza.TblEstudioAmenaza(0).idEstudio

        dsEstudioAmenazaEscenario = dao.ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(idEstudioAmenaza, db)
        Dim Filaea As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow
        Dim ideae As Integer
        ' A threat with no scenario relations passes through this loop without any change.
        For Each Filaea In dsEstudioAmenazaEscenario.TblEstudioAmenazaEscenario
            ideae = Filaea.idEstudioAmenazaEscenario
            dao.ActualizarCamposDeEvaluacionPE(ideae, db)
            controlEscenario.EliminarRelacionAmenazaControlEnEscenario(ideae, db)
        Next

    End Sub

    ''' <summary>
    ''' Consultar las amenazas que ya están al cuarto nivel del diagrama de pasos
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    ''' <returns>DsEstudioAmenaza</returns>
    ''' <remarks></remarks>

    Public Function ConsultarAmenazasPorIdEstudioQuePasanACuatro(ByVal idEstudio As Integer) As DsEstudioAmenaza
        ' terminado becomes True only when both the post-control frequency and the post-control
        ' range are set. Every other row is forced to False, overriding the query's value.
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim dsEstudioAmenaza As DsEstudioAmenaza = dao.ConsultarAmenazasPorIdEstudioQuePasanACuatro(idEstudio)
        Dim i As Integer = dsEstudioAmenaza.TblEstudioAmenaza.Count
        Dim fila As DsEstudioAmenaza.TblEstudioAmenazaRow
        Dim idEstudioAmenaza As Integer
        Dim c As Integer = 0
        For Each fila In dsEstudioAmenaza.TblEstudioAmenaza.Rows
            idEstudioAmenaza = fila.idEstudioAmenaza
            ' Example: idFrecuenciaDDControles 3 with idRangoDDControles 0 leaves the row
            ' unfinished, and idFrecuenciaDDControles 0 does the same whatever the range.
            If fila.idFrecuenciaDDControles <> 0 Then
                If fila.idRangoDDControles <> 0 Then
                    fila.terminado = True
                    c = c + 1
                Else
                    fila.terminado = False
                    c = c - 1
                End If
            Else
                fila.terminado = False
            End If
        Next
        Return dsEstudioAmenaza
    End Function

    ''' <summary>
    ''' Borrar las relaciones de una amenaza con controles si el usuario 
    ''' selecciona que no hay control para la amenaza
    ''' </summary>
    ''' <param name="idEstudioAmenaza"></param>
    ''' <param name="estudioAmenazaControl"></param>
    ''' <remarks></remarks>
    Public Sub GuardarNoHayControl(ByVal idEstudioAmenaza As Integer, ByVal estudioAmenazaControl As DsEstudioAmenazaControl)
        ' Within one transaction it removes each given control's scenario-level links before the
        ' threat-level links, then sets hayControl to False for the threat.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim gestor As GestorEstudioAmenazaControl = GestorEstudioAmenazaControl.getInstance()
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza

        Try
            db.BeginTran()

            ' With an empty control table, no links are deleted and only the hayControl flag is
            ' updated.
            If estudioAmenazaControl.TblEstudioAmenazaControl.Count > 0 Then
                For Each fila As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow In estudioAmenazaControl.TblEstudioAmenazaControl
                    gestor.EliminarRelacionEstudioEscenarioAmenazaControl(fila, db)
                Next
                ' The user id for the threat-level delete is taken from the first control row
                ' only.
                gestor.EliminarRelacionEstudioAmenazaControl(idEstudioAmenaza, estudioAmenazaControl.TblEstudioAmenazaControl(0).idUsuario, db)
            End If

            daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
            ' Runs whether or not controls were passed, so the threat always ends this call with
            ' hayControl False once the commit succeeds.
            daoEstudioAmenaza.ActualizarHayControl(idEstudioAmenaza, False, db)

            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub


#Region "RE - Valoracion cuantitativa - SAPE"

    Public Function ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo(ByVal idEstudioCategoria As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim dao As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Dim db As IDataBase
        ' The category must exist, because its row 0 is read before the SAPE query. A missing
        ' category fails here instead of returning an empty set.
        Dim dsAreaCategoria As DsEstudioCategoria = dao.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)
        Dim idEstudio As Object = dsAreaCategoria.TblEstudioCategoria(0).idEstudio
        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)

        ' The grouping query is keyed only by idEstudioCategoria.
        Return daoEstudioAmenaza.ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo(idEstudioCategoria)
    End Function

    Public Function ConsultarAmenazasConPEMayorDeUnoPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.ConsultarAmenazasConPEMayorDeUnoPorIdEstudio(idEstudio)
    End Function

    Public Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        ' The two values pick one cell of the SAPE traffic-light grid, and the DAO returns the
        ' category's threats that fall in it.
        Return daoEstudioAmenaza.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(idEstudioCategoria, valorRiesgoInherente, valorProteccion)
    End Function

    Public Function ConsultarValorProteccionAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.ConsultarValorProteccionAmenazaPorIdEstudioAmenaza(idEstudioAmenaza)
    End Function

#End Region

#Region "RE - Evaluacion Residual - Despues de Controles"

    Public Function CargarEvaluacionAmenazaDespuesDeControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.CargarEvaluacionAmenazaDespuesDeControlesPorIdEstudioAmenaza(idEstudioAmenaza)
    End Function

    Public Sub GuardarEvaluacionAmenazaDDControles(ByVal estudioAmenaza As DsEstudioAmenaza)

        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        Dim db As IDataBase
        Dim gestorDefinirImpacto As GestorRangoPerdida = Com.Alvozo.LogicaNegocioImpl.GestorConfiguracion.GestorRangoPerdida.getInstance()
        Dim gestorEstudioAmenazaActivo As GestorEstudioAmenazaActivo = GestorEstudioAmenazaActivo.getInstance()
        ' The asset total is read from the database, not from the dataset, so it reflects the
        ' asset links already saved for this threat.
        Dim valorActivosActuales As Decimal = gestorEstudioAmenazaActivo.ConsultarTotalActivosAfectadosPorUnaAmenaza(estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
        If estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles <> 0 Then
            Dim dsRangoPerdida As DsRangoPerdida = gestorDefinirImpacto.CargarRango(estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles)
            ' Rejects a post-control range whose upper bound exceeds the current total. Example:
            ' valorFinal 500 with a total of 400 throws, while a total of 500 or more passes. The
            ' message shows the range's lower and upper bounds.
            If dsRangoPerdida.TblRangoPerdida(0).valorFinal > valorActivosActuales Then
                Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
                Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                err.Descripcion = String.Format(My.Resources.DescripcionErrores.SumatoriaActivosMenorARango, dsRangoPerdida.TblRangoPerdida(0).valorInicial, dsRangoPerdida.TblRangoPerdida(0).valorFinal)
                ex.agregarError(err)
                Throw ex
            End If
        End If

        ' The risk is computed only when both post-control values are set; otherwise 0 is stored.
        ' GuardarRiesgoDespuesControles may throw before anything is written.
        If estudioAmenaza.TblEstudioAmenaza(0).idFrecuenciaDDControles <> 0 And estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles <> 0 Then
            Dim idRiesgoDDControles As Integer = GuardarRiesgoDespuesControles(estudioAmenaza)
            estudioAmenaza.TblEstudioAmenaza(0).idRiesgoDDControles = idRiesgoDDControles
        Else
            estudioAmenaza.TblEstudioAmenaza(0).idRiesgoDDControles = 0
        End If

        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            daoEstudioAmenaza.GuardarEvaluacionAmenazaDDControles(estudioAmenaza, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same matrix lookup as GuardarRiesgoInherente, but with the post-control frequency
    ''' and range. Three guards apply: the post-control probability value, impact value and
    ''' resulting risk value may not exceed the pre-control values on the threat row. Equal values
    ''' pass.
    ''' </summary>
    Private Function GuardarRiesgoDespuesControles(ByVal estudioAmenaza As DsEstudioAmenaza) As Integer
        'Obtener instancia dao configuracion de riesgo inherente
        Dim daoFrecuenciaAmenaza As IDaoFrecuenciaAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAmenaza), IDaoFrecuenciaAmenaza)

        Dim daoRangoPerdida As IDaoRangoPerdida = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida), IDaoRangoPerdida)

        Dim daoRiesgoInherente As IDaoRiesgoInherente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoInherente), IDaoRiesgoInherente)

        Dim dsFrecuenciaAmenaza As DsFrecuenciaOcurrencia = daoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridFrecuencia(estudioAmenaza.TblEstudioAmenaza(0).idFrecuenciaDDControles)
        Dim idProbabilidad As Integer = dsFrecuenciaAmenaza.TblFrecuenciaOcurrenciaEmpresa(0).idProbabilidad
        Dim valorProbabilidad As Integer = dsFrecuenciaAmenaza.TblFrecuenciaOcurrenciaEmpresa(0).valorProbabilidad
        Dim dsRangoPerdida As DsRangoPerdida = daoRangoPerdida.ConsultarRangoPerdidasPoridRango(estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles)
        Dim idImpacto As Integer = dsRangoPerdida.TblRangoPerdida(0).idImpacto
        Dim valorImpacto As Integer = dsRangoPerdida.TblRangoPerdida(0).valorImpacto
        ' Example: a pre-control valorProbabilidad of 3 with a post-control frequency whose value
        ' is 4 throws, while a value of 3 or less continues.
        If valorProbabilidad > estudioAmenaza.TblEstudioAmenaza(0).valorProbabilidad Then
            Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
            Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
            err.Descripcion = String.Format(My.Resources.DescripcionErrores.FrecuenciaDDControlesNoPuedSermayorFrecuenciaADControles)
            ex.agregarError(err)
            Throw ex
        End If

        ' Same rule for impact, comparing the chosen range's valorImpacto with the value carried
        ' on the threat row.
        If valorImpacto > estudioAmenaza.TblEstudioAmenaza(0).valorImpacto Then
            Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
            Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
            err.Descripcion = String.Format(My.Resources.DescripcionErrores.RangoDDControlesNoPuedSermayorRangoADControles)
            ex.agregarError(err)
            Throw ex
        End If


        Dim dsRiesgoInherente As DsRiesgoInherente = daoRiesgoInherente.ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(idProbabilidad, idImpacto)
        ' Compared with the row's riesgoInherente, so the caller's dataset must carry the
        ' pre-control risk value loaded with the threat.
        If dsRiesgoInherente.TblRiesgoInherente(0).valorRiesgoInherente > estudioAmenaza.TblEstudioAmenaza(0).riesgoInherente Then
            Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio()
            Dim err As ErrorLogicaNegocio = New ErrorLogicaNegocio()
            err.Descripcion = String.Format(My.Resources.DescripcionErrores.RiesgoDDControlesNoPuedSermayorRI)
            ex.agregarError(err)
            Throw ex
        End If
        Return dsRiesgoInherente.TblRiesgoInherente(0).idRiesgo
    End Function

    Public Function ConsultarComparacionFrecuenciaYRangoAntesYDespuesControles(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.ConsultarComparacionFrecuenciaYRangoAntesYDespuesControles(idEstudio)
    End Function

    Public Function ConsultarComparacionRiesgoAntesYDespuesControles(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.ConsultarComparacionRiesgoAntesYDespuesControles(idEstudio)
    End Function

#End Region

#Region "Analisis Costo Beneficio"
    Public Function ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            ' The DAO call runs before Finally, so db is closed after the read whether it succeeds
            ' or throws. No transaction is opened for this read.
            Return daoEstudioAmenaza.ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza(idEstudioAmenaza, db)
        Finally
            db.Close()
        End Try
    End Function
    Public Function ConsultarAmenazasParaReporteGraficaAnalisiCostoBeneficio(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return daoEstudioAmenaza.ConsultarAmenazasParaReporteGraficaAnalisiCostoBeneficio(idEstudioAmenaza)
    End Function

    Public Sub GuardarDatosAnalisisCostoBeneficioDeAmenaza(ByVal datosAnalisis As DsEstudioAmenaza)
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        ' No IDataBase is passed from this layer, so any transaction handling is left to the DAO.
        daoEstudioAmenaza.GuardarDatosAnalisisCostoBeneficioDeAmenaza(datosAnalisis)
    End Sub

#End Region

#Region "Analisis Costo Efectividad"
    ''' <summary>
    ''' For every returned threat, the reduction is riesgoInherente minus riesgoDespuesControles,
    ''' and all reductions are written in one transaction.
    ''' </summary>
    Public Function ConsultarAmenazasParaRealizarAnalisiCostoEfectividad(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim dsAmenaza As DsEstudioAmenaza = dao.ConsultarAmenazasParaRealizarAnalisisCostoEfectividad(idEstudio, db)
        Try
            db.BeginTran()
            For Each fila As DsEstudioAmenaza.TblEstudioAmenazaRow In dsAmenaza.TblEstudioAmenaza
                Dim idEstudioAmenaza As Integer = fila.idEstudioAmenaza
                Dim riesgoInherente As Integer = fila.riesgoInherente
                Dim riesgoDespuesControles As Integer = fila.riesgoDespuesControles
                ' Example: 12 and 4 store 8. A post-control value above the inherent value stores
                ' a negative reduction.
                Dim reducccionAmenaza As Integer = riesgoInherente - riesgoDespuesControles
                dao.ActualizarReduccionAmenaza(idEstudioAmenaza, reducccionAmenaza, db)
            Next
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' Queries again instead of returning dsAmenaza, whose rows were read before the reductions
        ' were written.
        Return dao.ConsultarAmenazasParaRealizarAnalisisCostoEfectividad(idEstudio, db)
    End Function
#End Region

#Region "Monitoreo"


    Public Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarSAPEMonitoreoAmenazasAgrupadoPorArea(idEstudioArea)
    End Function

    Public Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarSAPEMonitoreoAmenazasAgrupadoPorOficina(idEstudioOficina)
    End Function

    Public Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarSAPEMonitoreoAmenazasAgrupadoPorCategoriaRiesgo(idEstudioCategoria)
    End Function

    Public Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarSAPEMonitoreoAmenazasAgrupadoPorEscenario(idEstudioEscenario)
    End Function

    Public Function ConsultarAmenazasPorAreaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioArea As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarAmenazasDeAreaPorCeldaSemaforoSAPEMonitoreo(idEstudioArea, valorRiesgoInherente, valorProteccion)
    End Function

    Public Function ConsultarAmenazasPorCategoriaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPEMonitoreo(idEstudioCategoria, valorRiesgoInherente, valorProteccion)
    End Function

    Public Function ConsultarAmenazasPorOficinaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioOficina As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarAmenazasDeOficinaPorCeldaSemaforoSAPEMonitoreo(idEstudioOficina, valorRiesgoInherente, valorProteccion)
    End Function

    Public Function ConsultarAmenazasPorEscenarioParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioEscenario As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarAmenazasDeEscenarioPorCeldaSemaforoSAPEMonitoreo(idEstudioEscenario, valorRiesgoInherente, valorProteccion)
    End Function

    ''' <summary>
    ''' Shared pattern of the four average methods: find the company from the grouping record,
    ''' average the PE for that grouping, convert it to an integer and use it as the key for the
    ''' protection description.
    ''' </summary>
    Public Function ConsultarPromedioMonitoreoPEPorArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoArea As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
        Dim daoProteccionARR As IDaoProteccionExistenteRiesgoResidual = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual), IDaoProteccionExistenteRiesgoResidual)
        Dim datosMonitoreo As DsEstudioAmenaza = New DsEstudioAmenaza
        Dim dsEsttudio As DsEstudioArea = daoArea.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
        Dim idEmpresa As Integer = dsEsttudio.TblEstudioArea(0).idEmpresa
        Dim dsMonitoreo As DsEstudioAmenaza = dao.ConsultarPromedioPEMonitoreoPorArea(idEstudioArea)
        ' Convert.ToInt32 rounds halves to even: 2.5 becomes 2, 3.5 becomes 4, and 2.6 becomes 3.
        ' That integer is the key for the protection lookup.
        Dim idValor As Integer = Convert.ToInt32(dsMonitoreo.TblEstudioAmenaza(0).promedioGeneralEnMonitoreo)
        Dim dsProtRR As DsProteccionRiesgo = daoProteccionARR.ConsultarDatosDeProteccion(idEmpresa, idValor)
        Dim descripcionProtRR As String = dsProtRR.TblProtExistenteRiesgoResidual(0).descripcionRR
        ' The result is a new dataset holding a single row, whose only populated field is
        ' descripcionRR.
        datosMonitoreo.TblEstudioAmenaza.AddTblEstudioAmenazaRow(datosMonitoreo.TblEstudioAmenaza.NewTblEstudioAmenazaRow())
        datosMonitoreo.TblEstudioAmenaza(0).descripcionRR = descripcionProtRR
        Return datosMonitoreo
    End Function

    Public Function ConsultarPromedioMonitoreoPEPorOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoArea As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
        Dim daoProteccionARR As IDaoProteccionExistenteRiesgoResidual = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual), IDaoProteccionExistenteRiesgoResidual)
        Dim daoOficina As IDaoEstudioOficina = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioOficina), IDaoEstudioOficina)
        Dim datosMonitoreo As DsEstudioAmenaza = New DsEstudioAmenaza
        Dim idEmpresa As Integer
        'Se requiere idArea para filtrar por areasVigentes, area de la oficina
        Dim dsEstudioOficina As DsEstudioOficina = daoOficina.ConsultarNombresAreaYOficina(idEstudioOficina)
        idEmpresa = dsEstudioOficina.TblEstudioOficina(0).idEmpresa
        ' Only the company id is used from the office record. The average itself is keyed by
        ' idEstudioOficina.
        Dim dsMonitoreo As DsEstudioAmenaza = dao.ConsultarPromedioPEMonitoreoPorOficina(idEstudioOficina)
        Dim idValor As Integer = Convert.ToInt32(dsMonitoreo.TblEstudioAmenaza(0).promedioGeneralEnMonitoreo)
        Dim dsProtRR As DsProteccionRiesgo = daoProteccionARR.ConsultarDatosDeProteccion(idEmpresa, idValor)
        Dim descripcionProtRR As String = dsProtRR.TblProtExistenteRiesgoResidual(0).descripcionRR
        datosMonitoreo.TblEstudioAmenaza.AddTblEstudioAmenazaRow(datosMonitoreo.TblEstudioAmenaza.NewTblEstudioAmenazaRow())
        datosMonitoreo.TblEstudioAmenaza(0).descripcionRR = descripcionProtRR
        Return datosMonitoreo
    End Function

    Public Function ConsultarPromedioMonitoreoPEPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoCategoria As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Dim daoProteccionARR As IDaoProteccionExistenteRiesgoResidual = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual), IDaoProteccionExistenteRiesgoResidual)
        Dim datosMonitoreo As DsEstudioAmenaza = New DsEstudioAmenaza
        Dim dsEstudioCategoria As DsEstudioCategoria = daoCategoria.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)
        Dim idEmpresa As Integer = dsEstudioCategoria.TblEstudioCategoria(0).idEmpresa
        Dim dsMonitoreo As DsEstudioAmenaza = dao.ConsultarPromedioPEMonitoreoPorCategoriaRiesgo(idEstudioCategoria)
        ' Same rounding as the area version: the category's average PE becomes the integer key for
        ' the company's protection description.
        Dim idValor As Integer = Convert.ToInt32(dsMonitoreo.TblEstudioAmenaza(0).promedioGeneralEnMonitoreo)
        Dim dsProtRR As DsProteccionRiesgo = daoProteccionARR.ConsultarDatosDeProteccion(idEmpresa, idValor)
        Dim descripcionProtRR As String = dsProtRR.TblProtExistenteRiesgoResidual(0).descripcionRR
        datosMonitoreo.TblEstudioAmenaza.AddTblEstudioAmenazaRow(datosMonitoreo.TblEstudioAmenaza.NewTblEstudioAmenazaRow())
        datosMonitoreo.TblEstudioAmenaza(0).descripcionRR = descripcionProtRR
        Return datosMonitoreo
    End Function

    Public Function ConsultarPromedioMonitoreoPEPorEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoEscenario As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
        Dim daoProteccionARR As IDaoProteccionExistenteRiesgoResidual = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual), IDaoProteccionExistenteRiesgoResidual)
        Dim datosMonitoreo As DsEstudioAmenaza = New DsEstudioAmenaza
        Dim dsEstudioEscenario As DsEstudioEscenario = daoEscenario.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        Dim idEmpresa As Integer = dsEstudioEscenario.TblEstudioEscenario(0).idEmpresa
        Dim dsMonitoreo As DsEstudioAmenaza = dao.ConsultarPromedioPEMonitoreoPorEscenario(idEstudioEscenario)
        ' Same steps for a scenario, with the company taken from the scenario record.
        Dim idValor As Integer = Convert.ToInt32(dsMonitoreo.TblEstudioAmenaza(0).promedioGeneralEnMonitoreo)
        Dim dsProtRR As DsProteccionRiesgo = daoProteccionARR.ConsultarDatosDeProteccion(idEmpresa, idValor)
        Dim descripcionProtRR As String = dsProtRR.TblProtExistenteRiesgoResidual(0).descripcionRR
        datosMonitoreo.TblEstudioAmenaza.AddTblEstudioAmenazaRow(datosMonitoreo.TblEstudioAmenaza.NewTblEstudioAmenazaRow())
        datosMonitoreo.TblEstudioAmenaza(0).descripcionRR = descripcionProtRR
        Return datosMonitoreo
    End Function

    Public Function ConsultarAmenazasDeMonitoreoConPEMayorDeUno(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarAmenazasDeMonitoreoConPEMayorDeUnoPorIdEstudio(idEstudio)
    End Function

    Public Function ConsultarValorProteccionAmenazaEnMonitoreo(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarValorProteccionAmenazaEnMonitoreo(idEstudioAmenaza)
    End Function
    Public Function ConsultarNumeroAmenazasPorRangoYNivel(ByVal idEstudio As Integer, ByVal idRango As Integer, ByVal idNivel As Integer) As Integer
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim ds As DsEstudioAmenaza = dao.ConsultarNumeroAmenazasPorRangoYNivel(idEstudio, idRango, idNivel)
        ' Returns the number of matching rows, and an empty result gives 0.
        Return ds.TblEstudioAmenaza.Count
    End Function

#End Region

#Region "Definir Impacto Amenaza"

    ''' <summary>
    ''' Consultar las amenazas que requieren definir impacto
    ''' </summary>
    ''' <param name="idPlanMejoramientoGeneral"></param>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarAmenazasQueRequierenDefinicionImpacto(ByVal idPlanMejoramientoGeneral As Integer, _
                                                                   ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza

        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoFactorImpactadoAmenaza As IDaoFactorImpactadoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFactorImpactadoEstudioAmenaza), IDaoFactorImpactadoEstudioAmenaza)
        Dim datosFIAmenaza As DsFactorImpactadoEstudioAmenaza
        Dim dsEstudioAmenaza As DsEstudioAmenaza
        Dim db As IDataBase
        Dim impactoDefinido As Boolean
        Dim contador As Integer = 0
        Dim cantidadTerminada As Integer
        Dim idEstudioAmenaza As Integer
        Dim idEmpresa As Integer
        Dim idMonitoreo As Integer

        ' A threat counts as impact-defined when any of its impacted factors has a non-zero
        ' idImpactoEmpresa. The inner search stops at the first such factor.
        dsEstudioAmenaza = daoEstudioAmenaza.ConsultarAmenazasQueRequierenDefinicionImpacto(idPlanMejoramientoGeneral)
        For Each filaea As DsEstudioAmenaza.TblEstudioAmenazaRow In dsEstudioAmenaza.TblEstudioAmenaza
            idEstudioAmenaza = filaea.idEstudioAmenaza
            idEmpresa = filaea.idEmpresa
            idMonitoreo = filaea.idMonitoreo
            impactoDefinido = False
            datosFIAmenaza = daoFactorImpactadoAmenaza.ConsultarAspectosImpactadosPorIdEstudioAmenaza(idEstudioAmenaza, idEmpresa, idMonitoreo)
            For Each filafia As DsFactorImpactadoEstudioAmenaza.TblFactorImpactadoEstudioAmenazaRow In datosFIAmenaza.TblFactorImpactadoEstudioAmenaza
                If filafia.idImpactoEmpresa <> 0 Then
                    impactoDefinido = True
                    Exit For
                End If
            Next

            If impactoDefinido Then

                ' contador follows the loop position, so the resource text is set on the same row
                ' being iterated.
                dsEstudioAmenaza.TblEstudioAmenaza(contador).Estado = My.Resources.DescripcionErrores.lblTerminado
            Else
                dsEstudioAmenaza.TblEstudioAmenaza(contador).Estado = My.Resources.DescripcionErrores.lblEnEstudio
            End If
            contador = contador + 1
        Next
        cantidadTerminada = 0
        ' Counts the rows whose Estado equals the literal Terminado. If that count equals the
        ' number of threats the step becomes Terminado, otherwise EnProceso. Example: five threats
        ' with three finished give EnProceso. With no threats, 0 equals 0 and the step is
        ' Terminado.
        For Each filae As DsEstudioAmenaza.TblEstudioAmenazaRow In dsEstudioAmenaza.TblEstudioAmenaza
            If filae.Estado = "Terminado" Then
                cantidadTerminada = cantidadTerminada + 1
            Else
                cantidadTerminada = cantidadTerminada
            End If
        Next
        ' A transaction is opened only when actualizarEstado is set. Otherwise the method just
        ' returns the flagged rows.
        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        If actualizarEstado Then
            Try
                db.BeginTran()

                If cantidadTerminada = dsEstudioAmenaza.TblEstudioAmenaza.Count Then
                    ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "DefinirImpactoAmenaza", EstadoPosible.Terminado, db)
                Else
                    ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "DefinirImpactoAmenaza", EstadoPosible.EnProceso, db)
                End If

                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try

        End If

        Return dsEstudioAmenaza

    End Function

#End Region

#Region "Mostrar las amenazas sin control"

    Public Function ConsultarAmenazasSinControles(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza

        Dim daoEstudioAmenaza As IDaoEstudioAmenaza
        daoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim dsEstudioAmenaza As DsEstudioAmenaza
        ' The threats are returned exactly as queried, and the state update below does not depend
        ' on them.
        dsEstudioAmenaza = daoEstudioAmenaza.ConsultarAmenazasSinControles(idEstudio, idPlanMejoramientoGeneral)

        If actualizarEstado Then
            Dim db As IDataBase

            db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Try
                db.BeginTran()
                ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "AmenazasSinControles", EstadoPosible.EnProceso, db)
                ' The step is moved to EnProceso and then to Terminado in the same transaction, so
                ' after commit it always ends Terminado.
                ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "AmenazasSinControles", EstadoPosible.Terminado, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End If
        Return dsEstudioAmenaza
    End Function

    ''' <summary>
    ''' Sets DocumentacionAmenazas to Terminado without checking any data, in its own transaction.
    ''' </summary>
    Public Sub FijarEstadoTerminadoDocumentacionAmenazas(ByVal idEstudio As Integer)
        Dim db As IDataBase

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            db.BeginTran()
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "DocumentacionAmenazas", EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub ActualizarEstadoParaPEYRRPorArea(ByVal idEstudio As Integer)
        Dim db As IDataBase

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            db.BeginTran()
            ' The four ValorarPEyRR methods differ only in the step name, and none of them
            ' inspects data before setting Terminado.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ValorarPEyRRPorDependencia", EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub ActualizarEstadoParaPEYRRPorCategoria(ByVal idEstudio As Integer)
        Dim db As IDataBase

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            db.BeginTran()
            ' Category variant: sets ValorarPEyRRPorRiesgo to Terminado.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ValorarPEyRRPorRiesgo", EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub ActualizarEstadoParaPEYRRPorEscenario(ByVal idEstudio As Integer)
        Dim db As IDataBase

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            db.BeginTran()
            ' Scenario variant: sets ValorarPEyRRPorEscenario to Terminado.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ValorarPEyRRPorEscenario", EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub ActualizarEstadoParaPEYRRPorOficina(ByVal idEstudio As Integer)
        Dim db As IDataBase

        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Try
            db.BeginTran()
            ' Office variant: sets ValorarPEyRRPorOficinas to Terminado.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ValorarPEyRRPorOficinas", EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub ActualizarEstadoEvaluarAmenazasDDControles(ByVal idEstudio As Integer, ByVal estado As Integer)
        Dim db As IDataBase
        db = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' estado is compared with the EstadoPosible values. EnProceso and Terminado each set the
        ' step in their own transaction, and any other number leaves the state unchanged.
        If estado = EstadoPosible.EnProceso Then
            Try
                db.BeginTran()
                ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "EvaluacionAmenazasDespuesDeControles", EstadoPosible.EnProceso, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        ElseIf estado = EstadoPosible.Terminado Then
            Try
                db.BeginTran()
                ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "EvaluacionAmenazasDespuesDeControles", EstadoPosible.Terminado, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End If
    End Sub

    Public Function ConsultarSiAmenazaTieneControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Return dao.ConsultarSiAmenazaTieneControl(idEstudioAmenaza)
    End Function

#End Region

#Region "Analisis costo beneficio"

    ''' <summary>
    ''' Consulta las amenazas que pasan al analisis costo beneficio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarAmenazasParaAnalisisCostoBeneficio(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
        Dim gestorEstudioAmenazaControl As GestorEstudioAmenazaControl = GestorEstudioAmenazaControl.getInstance()
        Dim dsControles As DsEstudioAmenazaControl
        Dim dsAmenaza As DsEstudioAmenaza = daoEstudioAmenaza.ConsultarAmenazasParaAnalisisCostoBeneficio(idEstudio)
        Dim ds As DsEstudioAmenazaControl
        Dim fila As DsEstudioAmenaza.TblEstudioAmenazaRow
        Dim filaC As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow
        Dim idEstudioAmenaza As Integer
        Dim idEstudioControl As Integer
        For Each fila In dsAmenaza.TblEstudioAmenaza
            idEstudioAmenaza = fila.idEstudioAmenaza
            ' Controls are fetched for each threat, and then each control's cost is queried
            ' separately, so the number of calls grows with threats times controls.
            dsControles = gestorEstudioAmenazaControl.ConsultarControlesSeleccionadosPorIdEstudioAmenaza(idEstudioAmenaza)
            ' The loop stops at the first control without a total cost, so the threat is finished
            ' only when every selected control has one. A threat with no selected controls keeps
            ' the value returned by the query.
            For Each filaC In dsControles.TblEstudioAmenazaControl
                idEstudioControl = filaC.idEstudioAmenazaControl
                ds = daoEstudioAmenazaControl.ConsultarCostoTotalDeControl(idEstudioControl)
                ' Only the first row of the cost query is read. A control whose total cost is
                ' still null marks the threat as not finished and ends the loop.
                If Not ds.TblEstudioAmenazaControl(0).IscostoTotControlNull Then
                    fila.terminado = True
                Else
                    fila.terminado = False
                    Exit For
                End If
            Next
        Next
        Return dsAmenaza
    End Function

    Public Function ConsultarRelacionCostoControlesValorTotalActivosPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        ' Returns the DAO's control-cost and asset-value data for one threat unchanged.
        Return dao.ConsultarCostoControlesAndValorActivosPorAmenaza(idEstudioAmenaza)
    End Function

#End Region


End Class
End Namespace
