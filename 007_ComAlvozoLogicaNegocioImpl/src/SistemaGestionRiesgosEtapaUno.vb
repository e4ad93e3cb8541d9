' Exposes the stage-one risk study operations behind ISistemaGestionRiesgosEtapaUno as a thin
' pass-through layer. Each method fetches a singleton manager through getInstance and forwards its
' arguments unchanged to GestorEstudio, GestorEstudioEscenario, GestorEstudioArea or
' GestorCaracterizacion, then returns that manager's result as is. The class keeps no state of its
' own, so its behaviour on missing ids, empty data sets or failures is entirely the manager's, and
' exceptions reach the caller unchanged. Study-level data is keyed by study id, while technical
' sheet parts B and C are keyed by application id.
Imports Com.Alvozo.Comunes.MensajeProcesoCliente._TipoMensaje
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Comunes

''' <summary>
''' The class has no fields, so any instance behaves like any other and no call depends on an
''' earlier one.
''' </summary>
Public Class SistemaGestionRiesgosEtapaUno
    Implements ISistemaGestionRiesgosEtapaUno

#Region "Caracterización Estudio"
    Public Function ConsultarEstudios(ByVal idEmpresa As Integer) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.ConsultarEstudios

        Return GestorEstudio.getInstance.ConsultarEstudios(idEmpresa)

    End Function

    ''' <summary>
    ''' The return type is Object and the manager's value is passed back without conversion, so
    ''' callers must cast it themselves.
    ''' </summary>
    Public Function GuardarEstudio(ByVal estudio As DsEstudio) As Object Implements ISistemaGestionRiesgosEtapaUno.GuardarEstudio

        Return GestorEstudio.getInstance.GuardarEstudio(estudio)

    End Function

    ''' <summary>
    ''' This delegates to the manager's query by study id, under a different name from the interface
    ''' method.
    ''' </summary>
    Public Function CargarEstudio(ByVal idEstudio As Integer) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.CargarEstudio

        Return GestorEstudio.getInstance.ConsultarEstudioPoridEstudio(idEstudio)

    End Function

    Public Function BuscarEstudioPorNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.BuscarEstudioPorNombre

        Return GestorEstudio.getInstance.BuscarEstudioPorNombre(idEmpresa, nombreEstudio)

    End Function

    ''' <summary>
    ''' No result is returned, so a failed delete can only surface as an exception thrown by the
    ''' manager.
    ''' </summary>
    Public Sub EliminarEstudio(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaUno.EliminarEstudio

        GestorEstudio.getInstance.EliminarEstudio(idEstudio)

    End Sub

    ''' <summary>
    ''' The optional perteneceproceso default is forwarded exactly like an explicit value, so
    ''' omitting it and passing the default give the same query.
    ''' </summary>
    Public Function ConsultarEscenariosEstudios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, Optional ByVal perteneceproceso As String = "") As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaUno.ConsultarEscenariosEstudios

        Return GestorEstudioEscenario.getInstance.ConsultarEscenariosEstudios(IdTipoEscenario, IdEmpresa, IdEstudio, perteneceproceso)

    End Function
#End Region

#Region "Caracterizacion Aplicacion"
    ''' <summary>
    ''' This uses the same manager call as ConsultarAplicacion and CargarFichaTecnicaA, so all three
    ''' return the same data for the same study id.
    ''' </summary>
    Public Function CargarAplicacion(ByVal idEstudio As Integer) As DsAplicacion Implements ISistemaGestionRiesgosEtapaUno.CargarAplicacion

        Return GestorCaracterizacion.getInstance.ConsultarAplicacionPoridEstudio(idEstudio)

    End Function

    Public Function ConsultarAreasEstudios(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioArea Implements ISistemaGestionRiesgosEtapaUno.ConsultarAreasEstudios

        ' Assigning to the function name instead of using Return gives the same result here,
        ' because nothing follows the assignment.
        ConsultarAreasEstudios = GestorEstudioArea.getInstance.ConsultarAreasEstudios(idEstudio, idEmpresa)

    End Function
#End Region

#Region "Caracterización proceso"
    ''' <summary>
    ''' The parameter order is study, scenario type, company, unlike ConsultarEscenariosEstudios,
    ''' which starts with the scenario type. Because all three are Integer, a swapped call still
    ''' compiles.
    ''' </summary>
    Public Function ConsultarEscenariosProceso(ByVal IdEstudio As Integer, ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaUno.ConsultarEscenariosProceso

        Return GestorEstudioEscenario.getInstance.ConsultarEscenariosProceso(IdEstudio, IdTipoEscenario, IdEmpresa)

    End Function

    ''' <summary>
    ''' Returns the integer the manager produces when it saves the process together with its
    ''' scenario set. The local variable only holds that value until the return.
    ''' </summary>
    Public Function GuardarProceso(ByVal dsProceso As DsProceso, ByVal dsEstudioEscenario As DsEstudioEscenario) As Integer Implements ISistemaGestionRiesgosEtapaUno.GuardarProceso

        Dim idProceso As Integer

        idProceso = GestorCaracterizacion.getInstance.GuardarCaracterizacionProcesoA(dsProceso, dsEstudioEscenario)

        Return idProceso

    End Function

    ''' <summary>
    ''' The application and its scenario data set are saved in a single manager call, so any
    ''' ordering between the two is handled there.
    ''' </summary>
    Public Sub GuardarCaracterizacionAplicacion(ByVal aplicacion As DsAplicacion, ByVal dsEstudioEscenario As DsEstudioEscenario) Implements ISistemaGestionRiesgosEtapaUno.GuardarCaracterizacionAplicacion

        GestorCaracterizacion.getInstance.GuardarCaracterizacionAplicacion(aplicacion, dsEstudioEscenario)

    End Sub

    Public Function ConsultarExistenciaCaracterizacion(ByVal idEstudio As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaUno.ConsultarExistenciaCaracterizacion

        Return GestorCaracterizacion.getInstance.ConsultarExistenciaCaracterizacion(idEstudio)

    End Function

    Public Function ConsultarExistenciaCaracterizacionProceso(ByVal idEstudio As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaUno.ConsultarExistenciaCaracterizacionProceso

        Return GestorCaracterizacion.getInstance.ConsultarExistenciaCaracterizacionProceso(idEstudio)

    End Function

    ''' <summary>
    ''' This loads a process by its own id, while ConsultarProcesoPoridEstudio below looks it up by
    ''' the owning study.
    ''' </summary>
    Public Function CargarProceso(ByVal IdProceso As Integer) As DsProceso Implements ISistemaGestionRiesgosEtapaUno.CargarProceso

        Return GestorCaracterizacion.getInstance.ConsultarProcesoPoridProceso(IdProceso)

    End Function

    Public Function ConsultarProceso(ByVal IdEstudio As Integer) As DsProceso Implements ISistemaGestionRiesgosEtapaUno.ConsultarProceso

        Return GestorCaracterizacion.getInstance.ConsultarProcesoPoridEstudio(IdEstudio)

    End Function

    ''' <summary>
    ''' The B variant pairs the process with a study-area data set instead of the scenario set used
    ''' by GuardarProceso.
    ''' </summary>
    Public Sub GuardarCaracterizacionProcesoB(ByVal proceso As DsProceso, ByVal dsEstudioArea As DsEstudioArea) Implements ISistemaGestionRiesgosEtapaUno.GuardarCaracterizacionProcesoB

        GestorCaracterizacion.getInstance.GuardarCaracterizacionProcesoB(proceso, dsEstudioArea)

    End Sub

    ''' <summary>
    ''' This mirrors GuardarCaracterizacionProcesoB, pairing the application with the study-area
    ''' data set.
    ''' </summary>
    Public Sub GuardarCaracterizacionAplicacionB(ByVal aplicacion As DsAplicacion, ByVal dsEstudioArea As DsEstudioArea) Implements ISistemaGestionRiesgosEtapaUno.GuardarCaracterizacionAplicacionB

        GestorCaracterizacion.getInstance.GuardarCaracterizacionAplicacionB(aplicacion, dsEstudioArea)

    End Sub
#End Region

#Region "Ficha Técnica Aplicación"
    ''' <summary>
    ''' Forwards IdEstudio and IdEmpresa, in that order, to the manager's study-scenario query.
    ''' </summary>
    Public Function ConsultarRelacionEstudioEscenario(ByVal IdEstudio As Integer, ByVal IdEmpresa As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaUno.ConsultarRelacionEstudioEscenario

        Return GestorEstudioEscenario.getInstance.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(IdEstudio, IdEmpresa)

    End Function

    Public Function ConsultarAplicacion(ByVal IdEstudio As Integer) As DsAplicacion Implements ISistemaGestionRiesgosEtapaUno.ConsultarAplicacion

        Return GestorCaracterizacion.getInstance.ConsultarAplicacionPoridEstudio(IdEstudio)

    End Function


    'Cargar datos FichaTecnica (A) 
    Public Function CargarFichaTecnicaA(ByVal IdEstudio As Integer) As DsAplicacion Implements ISistemaGestionRiesgosEtapaUno.CargarFichaTecnicaA
        Return GestorCaracterizacion.getInstance.ConsultarAplicacionPoridEstudio(IdEstudio)
    End Function

    ''' <summary>
    ''' Part A of the technical sheet is stored in the application data set itself.
    ''' </summary>
    Public Sub GuardarFichaTecnicaA(ByVal fichaT As DsAplicacion) Implements ISistemaGestionRiesgosEtapaUno.GuardarFichaTecnicaA
        GestorCaracterizacion.getInstance.GuardarFichaTecnicaA(fichaT)
    End Sub

    ''' <summary>
    ''' Takes no key and returns the typed origin table directly rather than a whole data set.
    ''' </summary>
    Public Function ConsultarOrigenSistema() As DsOrigenSistema.TblOrigenSistemaDataTable Implements ISistemaGestionRiesgosEtapaUno.ConsultarOrigenSistema

        Return GestorCaracterizacion.getInstance.ConsultarOrigenSistema

    End Function


    'Guardar y cargar datos FichaTecnica (B)  
    Public Sub GuardarFichaTecnicaB(ByVal requerimiento As DsRequerimientoAplicacion) Implements ISistemaGestionRiesgosEtapaUno.GuardarFichaTecnicaB
        GestorCaracterizacion.getInstance.GuardarFichaTecnicaB(requerimiento)
    End Sub

    ''' <summary>
    ''' Unlike part A, part B is looked up by application id, so the caller needs the application id
    ''' first, for example from ConsultarAplicacion.
    ''' </summary>
    Public Function CargarFichaTecnicaB(ByVal IdAplicacion As Integer) As DsRequerimientoAplicacion Implements ISistemaGestionRiesgosEtapaUno.CargarFichaTecnicaB
        Return GestorCaracterizacion.getInstance.ConsultarRequerimiento(IdAplicacion)
    End Function

    'Guardar y cargar datos FichaTecnica (C) 
    Public Sub GuardarFichaTecnicaC(ByVal documentacion As DsDocumentacion) Implements ISistemaGestionRiesgosEtapaUno.GuardarFichaTecnicaC
        GestorCaracterizacion.getInstance.GuardarFichaTecnicaC(documentacion)
    End Sub

    ''' <summary>
    ''' Part C is also keyed by application id and comes back as a documentation data set.
    ''' </summary>
    Public Function CargarFichaTecnicaC(ByVal IdAplicacion As Integer) As DsDocumentacion Implements ISistemaGestionRiesgosEtapaUno.CargarFichaTecnicaC
        Return GestorCaracterizacion.getInstance.ConsultarDocumentacion(IdAplicacion)
    End Function

    ''' <summary>
    ''' This existence check is by study id, while the two checks below take an application id.
    ''' </summary>
    Public Function ConsultarExistenciaFichaTecnica(ByVal idEstudio As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaUno.ConsultarExistenciaFichaTecnica

        Return GestorCaracterizacion.getInstance.ConsultarExistenciaFichaTecnica(idEstudio)

    End Function

    Public Function ConsultarExistenciaDocumentacion(ByVal idAplicacion As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaUno.ConsultarExistenciaDocumentacion

        Return GestorCaracterizacion.getInstance.ConsultarExistenciaDocumentacion(idAplicacion)

    End Function

    Public Function ConsultarExistenciaRequerimiento(ByVal idAplicacion As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaUno.ConsultarExistenciaRequerimiento

        Return GestorCaracterizacion.getInstance.ConsultarExistenciaRequerimiento(idAplicacion)

    End Function

#End Region

#Region "consulta información de EstudioArea y EstudioEscenario"

    ''' <summary>
    ''' getInstance is called with explicit parentheses here, which behaves the same as the bare
    ''' calls above.
    ''' </summary>
    Public Function ConsultarEstudioParaCreacion(ByVal idEstudio As Integer) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.ConsultarEstudioParaCreacion

        Return GestorEstudio.getInstance().ConsultarEstudioParaCreacion(idEstudio)

    End Function

    ''' <summary>
    ''' The list of studies for an evaluator is filtered by area id, not by company.
    ''' </summary>
    Public Function ConsultarEstudiosParaEvaluador(ByVal idArea As Integer) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.ConsultarEstudiosParaEvaluador

        Return GestorEstudio.getInstance().ConsultarEstudiosParaEvaluador(idArea)

    End Function

    ''' <summary>
    ''' consulta la información de los estudios asociados a un usuario 
    ''' </summary>
    Public Function ConsultarEstudiosPorUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer) As DsEstudio Implements ISistemaGestionRiesgosEtapaUno.ConsultarEstudiosPorUsuario
        ' Both the user id and the company id go to the manager, so the same user can get
        ' different results under different companies.
        Return GestorEstudio.getInstance().ConsultarEstudiosPorUsuario(idUsuario, idEmpresa)
    End Function

#End Region

    ''' <summary>
    ''' Actualiza el estado de la ficha técnica cuando se ha terminado de diligenciar el requerimiento.
    ''' </summary>
    Public Sub ActualizaEstadoFichaTecnica(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaUno.ActualizaEstadoFichaTecnica
        ' Only the study id is passed, and the state change itself is carried out by the manager.
        GestorCaracterizacion.getInstance().ActualizaEstadoFichaTecnica(idEstudio)
    End Sub
End Class
