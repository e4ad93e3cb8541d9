' Declares the audit-planning operations: loading or opening the current plan, keeping the
' catalogs of audit objectives, chapters and norms, and saving the sections of a plan. A plan is
' read with CargarAuditoriaActual per company and audit type. Its objectives, activities, scope,
' auditors, schedule and total hours are stored by separate save calls, most of them keyed by the
' plan id.
Option Strict On
Option Explicit On

Imports Com.Alvozo.Data

Namespace PlaneacionAuditoria
    ''' <summary>
    ''' Contiene los métodos de negocio referentes al proceso de Planeacion de Auditoria 
    ''' </summary>
    Public Interface IPlaneacionAuditoria

        Function CargarAuditoriaActual(ByVal idEmpresa As Integer,
                                       ByVal tipoAuditoria As Integer) As DsPlanAuditoria

        ''' <summary>
        ''' Takes the DsPlanAuditoria type that CargarAuditoriaActual returns and gives back an
        ''' Integer.
        ''' </summary>
        Function AbrirNuevaAuditoria(ByVal auditoriaActual As DsPlanAuditoria) As Integer

        Function ConsultarObjetivosAuditoriaPorEmpresa(ByVal idEmpresa As Integer) As DsObjetivoAuditoria

        Function ConsultarObjetivoAuditoriaPorIdentificadorParaBusqueda( _
           ByVal idObjetivoAuditoria As Integer, _
           ByVal idEmpresa As Integer) As DsObjetivoAuditoria

        ''' <summary>
        ''' Objective searches take the text or id first and the company second, while
        ''' BuscarCapituloPorDescripcion takes the company first; Option Strict turns a swapped
        ''' String and Integer into a compile error.
        ''' </summary>
        Function ConsultarObjetivoAuditoriaPorDescripcionParaBusqueda( _
           ByVal descripcionObjetivoAud As String, _
           ByVal idEmpresa As Integer) As DsObjetivoAuditoria


        Function ConsultarObjetivoAuditoriaPorId(ByVal idObjetivoAuditoria As Integer) As DsObjetivoAuditoria

        Function GuardarObjetivoAuditoria(ByVal objetivoAud As DsObjetivoAuditoria) As Integer


        Function ConsultarObjetivosAudPorEmpresaAndPertenecenAPlan(ByVal idEmpresa As Integer, ByVal idPlanAuditoria As Integer) As DsObjetivoAuditoria


        ''' <summary>
        ''' Consulta los datos generales del plan de auditoria
        ''' </summary>
        Function ConsultarDatosGeneralesPlanAuditoria(ByVal idPlanAuditoria As Integer) As DsPlanAuditoria


        ''' <summary>
        ''' Keyed only by audit type, not by plan id, unlike the other plan-section queries.
        ''' </summary>
        Function ConsultarActividadesSeleccionadasParaAuditoria(ByVal tipoAuditoria As Integer) As DsActividadAuditoria

        Function ConsultarAuditoresParaAuditoriaPorEmpresa(ByVal idEmpresa As Integer, ByVal idPlanAuditoria As Integer) As DsAuditorPlanAuditoria

        Function ConsultarCronogramaAuditoria(ByVal idPlanAuditoria As Integer) As DsCronogramaAuditoria

        Function ConsultarObjetivosAudSeleccionados(ByVal idPlanAuditoria As Integer) As DsObjetivoAuditoria



#Region "Capitulo"

        Function ConsultarCapitulosPorEmpresa(ByVal idEmpresa As Integer) As DsCapitulo

        Function ConsultarCapituloPorId( _
           ByVal idCapitulo As Integer) As DsCapitulo

        Function GuardarCapitulo( _
            ByVal capitulo As DsCapitulo) As Integer

        Function BuscarCapituloPorIdentificador( _
           ByVal idCapitulo As Integer, _
           ByVal idEmpresa As Integer) As DsCapitulo

        Function BuscarCapituloPorDescripcion( _
           ByVal idEmpresa As Integer, _
           ByVal descripcionCapitulo As String) As DsCapitulo

        Function ConsultarTipoCapitulos() As DsTipoCapitulo

        ''' <summary>
        ''' Norm and chapter queries take an opcion Integer with the company; in
        ''' BuscarNormaPorIdentificadorAndTipoAuditoria the company id comes before the norm id, and
        ''' since both are Integer, swapped arguments still compile.
        ''' </summary>
        Function ConsultarNormasPorEmpresaAndTipoAuditoria(ByVal idEmpresa As Integer, ByVal opcion As Integer) As DsNorma

        Function BuscarNormaPorIdentificadorAndTipoAuditoria( _
         ByVal idEmpresa As Integer, _
         ByVal idNorma As Integer, _
         ByVal opcion As Integer) As DsNorma

        Function BuscarNormaPorDescripcionAndTipoAuditoria( _
          ByVal idEmpresa As Integer, _
          ByVal descripcionNorma As String, _
          ByVal opcion As Integer) As DsNorma

        Function ConsultarCapitulosPorEmpresaAndTipoAuditoria(ByVal idEmpresa As Integer, ByVal opcion As Integer) As DsCapitulo

        Function GuardarNorma( _
            ByVal norma As DsNorma) As Integer

#End Region

#Region "Metodos nuevos"

        ''' <summary>
        ''' Takes DsPlanAuditoriaObjetivo, while ConsultarObjetivosAudSeleccionados returns
        ''' DsObjetivoAuditoria, so a read result cannot be passed back here without mapping it to
        ''' the other type.
        ''' </summary>
        Sub GuardarObjetivosSeleccionadosParaAuditoria(ByVal dsObjetivosAuditoria As DsPlanAuditoriaObjetivo)

        Sub GuardarActividadesSeleccionadasParaAuditoria( _
           ByVal dsActividadesAuditoria As DsActividadAuditoria)

        Sub GuardarAlcanceAuditoria(ByVal idPlanAuditoria As Integer, ByVal alcance As String)

        Sub GuardarAuditoresSeleccionadosParaAuditoria(ByVal dsAuditores As DsAuditorPlanAuditoria)

        Sub GuardarCronogramaAuditoria(ByVal dsCronograma As DsCronogramaAuditoria)

        ''' <summary>
        ''' Hours are passed as an Integer, so fractional totals cannot be stored through this call.
        ''' </summary>
        Sub GuardarTotalHorasCronograma(ByVal idPlanAuditoria As Integer, ByVal horaTotal As Integer)

#End Region

    End Interface
End Namespace
