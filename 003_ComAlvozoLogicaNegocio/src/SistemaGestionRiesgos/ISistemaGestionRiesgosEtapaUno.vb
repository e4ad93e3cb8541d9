' Sets out the first-stage contract for creating a study and characterising what it covers.
' Studies are listed, loaded, searched by name, saved and deleted. Scenarios and areas are linked
' to the study, and a process or application is characterised against those scenarios or areas.
' Technical sheets A, B and C are stored for the application, and existence checks return Boolean.
Imports Com.Alvozo.Modelo

Namespace SistemaGestionRiesgos
#Region "Etapa Uno"

    ''' <summary>
    ''' Interface de la sub funcionalidad Etapa Una
    ''' Base conceptual de riesgos Tecnológicos
    ''' </summary>
    Public Interface ISistemaGestionRiesgosEtapaUno

#Region "SEGUNDO REQUERIMIENTO, FLUJO B Y FLUJO C"


        Function ConsultarEstudioParaCreacion(ByVal idEstudio As Integer) As DsEstudio
        Function ConsultarEstudios(ByVal idEmpresa As Integer) As DsEstudio
        ''' <summary>
        ''' Has no As clause, so it returns Object.
        ''' </summary>
        Function GuardarEstudio(ByVal estudio As DsEstudio)
        Function CargarEstudio(ByVal idEstudio As Integer) As DsEstudio
        Function BuscarEstudioPorNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
        Sub EliminarEstudio(ByVal idEstudio As Integer)
        ''' <summary>
        ''' perteneceproceso is Optional. Arguments run type, company, study, while
        ''' ConsultarEscenariosProceso takes study, type, company, all Integer.
        ''' </summary>
        Function ConsultarEscenariosEstudios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, Optional ByVal perteneceproceso As String = "") As DsEstudioEscenario

        Function CargarAplicacion(ByVal idEstudio As Integer) As DsAplicacion

        Function ConsultarExistenciaCaracterizacion(ByVal idEstudio As Integer) As Boolean
        Function ConsultarExistenciaCaracterizacionProceso(ByVal idEstudio As Integer) As Boolean


#End Region

#Region "Flujo B"

        Function ConsultarAreasEstudios(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioArea

#End Region

#Region "Caracterizacion de Procesos"
        Function ConsultarEscenariosProceso(ByVal IdEstudio As Integer, ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As DsEstudioEscenario
        ''' <summary>
        ''' Takes the process together with the study scenarios and returns an Integer.
        ''' </summary>
        Function GuardarProceso(ByVal dsProceso As DsProceso, ByVal dsEstudioEscenario As DsEstudioEscenario) As Integer
        Sub GuardarCaracterizacionAplicacion(ByVal aplicacion As DsAplicacion, ByVal dsEstudioEscenario As DsEstudioEscenario)
        Function CargarProceso(ByVal IdProceso As Integer) As DsProceso
        Function ConsultarProceso(ByVal IdEstudio As Integer) As DsProceso
        ''' <summary>
        ''' The B variants take DsEstudioArea where the plain variants take DsEstudioEscenario.
        ''' </summary>
        Sub GuardarCaracterizacionProcesoB(ByVal proceso As DsProceso, ByVal dsEstudioArea As DsEstudioArea)
        Sub GuardarCaracterizacionAplicacionB(ByVal aplicacion As DsAplicacion, ByVal dsEstudioArea As DsEstudioArea)
#End Region

        Function ConsultarRelacionEstudioEscenario(ByVal IdEstudio As Integer, ByVal IdEmpresa As Integer) As DsEstudioEscenario
#Region "Caracterización Aplicación"

        Function ConsultarAplicacion(ByVal IdEstudio As Integer) As DsAplicacion

#End Region

#Region "Fichas Técnicas"

#Region "A-Ficha Técnica General de la Aplicación"

        Function CargarFichaTecnicaA(ByVal IdEstudio As Integer) As DsAplicacion

        Sub GuardarFichaTecnicaA(ByVal fichaT As DsAplicacion)
        ''' <summary>
        ''' Returns the table type nested in DsOrigenSistema rather than the whole set. It is the
        ''' only member here without parameters.
        ''' </summary>
        Function ConsultarOrigenSistema() As DsOrigenSistema.TblOrigenSistemaDataTable
#End Region

#Region "B-Ficha Técnica de Requerimientos"

        Sub GuardarFichaTecnicaB(ByVal requerimiento As DsRequerimientoAplicacion)
        ''' <summary>
        ''' Sheets B and C are keyed by IdAplicacion, while sheet A is keyed by IdEstudio.
        ''' </summary>
        Function CargarFichaTecnicaB(ByVal IdAplicacion As Integer) As DsRequerimientoAplicacion

        Sub GuardarFichaTecnicaC(ByVal documentacion As DsDocumentacion)
        Function CargarFichaTecnicaC(ByVal IdAplicacion As Integer) As DsDocumentacion

        Function ConsultarExistenciaFichaTecnica(ByVal idEstudio As Integer) As Boolean
        Function ConsultarExistenciaDocumentacion(ByVal idAplicacion As Integer) As Boolean
        Function ConsultarExistenciaRequerimiento(ByVal idAplicacion As Integer) As Boolean

#End Region

#End Region

        Function ConsultarEstudiosParaEvaluador(ByVal idArea As Integer) As DsEstudio
        Function ConsultarEstudiosPorUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer) As DsEstudio

        Sub ActualizaEstadoFichaTecnica(ByVal idEstudio As Integer)

    End Interface

#End Region

End Namespace
