' Declares access to per-threat plan rows (DsPlanMejoramientoAmenaza) under a general plan, to the
' general plan itself (DsPlanMejoramientoGeneral), and to the study threats (DsEstudioAmenaza)
' that are candidates for such rows. Several threat queries share identical signatures, taking
' only a general-plan id, and are told apart only by name. Per-threat rows are saved and deleted
' one typed row at a time with the caller's IDataBase. The existence check for a threat in a plan
' takes the same IDataBase, so it can run on the database object used for the save.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoPlanManejoRiesgo
        Function ConsultarPlanMejoramientoAmenazaPorIdPlanMejoramientoGeneral(ByVal idPlanMejoramientoGeneral As Integer, ByVal idEstudio As Integer) As DsPlanMejoramientoAmenaza
        ''' <summary>
        ''' Declared without a return type, so it returns Object.
        ''' </summary>
        Function GuardarPlanMejoramientoAmenaza(ByVal fila As DsPlanMejoramientoAmenaza.TblPlanMejoramientoAmenazaRow, ByVal db As IDataBase)
        Function ConsultarAmenazasQueRequierenPlanManejoRiesgo(ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazaEnEjecutarSeguimiento(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza
        ''' <summary>
        ''' Receives the whole set and no IDataBase, unlike the single-row save and delete members.
        ''' </summary>
        Sub GuardarEfectividadYEstadoRiesgo(ByVal planMejoramientoAmenaza As DsPlanMejoramientoAmenaza)
        Function ConsultarDatosPlanMejoramientoAmenaza(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza
        Function ConsultarAmenazasParaActualizarPlanMejoramientoAmenaza(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Returns a typed set rather than a Boolean, and takes the caller's IDataBase like
        ''' GuardarPlanMejoramientoAmenaza and EliminarPlanMejoramientoAmenaza.
        ''' </summary>
        Function ConsultarExistenciaDeAmenazaEnPlanMejoramientoAmenaza(ByVal idPlanMejoramientoGeneral As Integer, _
                                                                       ByVal idEstudioAmenaza As Integer, _
                                                                       ByVal db As IDataBase) As DsPlanMejoramientoAmenaza
        Sub EliminarPlanMejoramientoAmenaza(ByVal fila As DsPlanMejoramientoAmenaza.TblPlanMejoramientoAmenazaRow, ByVal db As IDataBase)
        Function ConsultarAmenazasYEstadoEnEjecutarSeguimiento(ByVal idPlanMejoramientoGeneral As Integer) As DsPlanMejoramientoAmenaza
        Function ConsultarPlanMejoramientoGeneralPorIdPlanMejoramientoGeneral(ByVal idPlanMejoramientoGeneral As Integer) As DsPlanMejoramientoGeneral
        ''' <summary>
        ''' Same parameters and return type as
        ''' ConsultarAmenazasParaActualizarPlanMejoramientoAmenaza, so only the member chosen
        ''' distinguishes the two queries.
        ''' </summary>
        Function ConsultarAmenazasParaActualizarPlanMejoramientoAmenazaDeMonitoreo(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasQueRequierenPlanMitigacionRiesgo(ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasQueRequierenPlanMejoramientoEtapaSiete(ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Both parameters lack an As clause and are therefore Object, whereas
        ''' ConsultarPlanMejoramientoGeneralPoridEstudio in IaudDaoEstudio takes the same study and
        ''' plan-type keys as Integers.
        ''' </summary>
        Function ConsultarExistenciaPlanMejoramientoGeneralParaMonitoreo(ByVal idEstudio, ByVal tipoPlan) As DsPlanMejoramientoGeneral
        Function ConsultarAmenazasYEstadoEnEjecutarSeguimientoEtapa7(ByVal idPlanMejoramientoGeneral As Integer) As DsPlanMejoramientoAmenaza
        Function ConsultarAmenazasYEstadoEnEjecutarSeguimientoParaAuditoria(ByVal idPlanMejoramientoGeneral As Integer) As DsPlanMejoramientoAmenaza
    End Interface
End Namespace
