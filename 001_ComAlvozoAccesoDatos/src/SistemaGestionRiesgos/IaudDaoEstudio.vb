' Declares data access for DsEstudio sets, looked up by study, company, name, macroprocess, area,
' user or process id, plus two counting members and updates of single study fields. It also covers
' the general plan (DsPlanMejoramientoGeneral) for a study and plan type. A group of cascade
' members each take a table name and the caller's IDataBase, listing related tables, grandchild
' ids, column existence and a primary-key name and deleting matching rows, so all of them can run
' on one database object the caller passes in.
Imports Com.Alvozo.LogicaNegocio
Namespace SistemaGestionRiesgos
Public Interface IaudDaoEstudio
    Function ConsultarEstudioParaCreacion(ByVal idEstudio As Integer) As DsEstudio
    Function ConsultarEstudioPorIdEmpresa(ByVal idEmpresa As Integer) As DsEstudio
    Function GuardarEstudio(ByVal estudio As DsEstudio, ByVal db As IDataBase) As Integer
    Function ConsultarDatosPoridEstudio(ByVal idEstudio As Integer, ByVal db As IDataBase) As DsEstudio
    Function ConsultarEstudioPoridEstudio(ByVal idEstudio As Integer) As DsEstudio
    Function ConsultarEstudioPoridEmpresaAndnombreEstudio(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
    ''' <summary>
    ''' Has the same parameters and return type as the name lookups directly above and below it, so
    ''' the three differ only by which member is called.
    ''' </summary>
    Function ConsultarEstudioPoridEmpresaAndnombreEstudioParavalidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
    Function ConsultarEstudioPoridEmpresaAndnombreEstudioValidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
    Function ConsultarEstudioPoridMacroproceso(ByVal idMacroproceso As Integer) As DsEstudio
    function ContarEstudioEnAplicacion(ByVal id As Integer) As Integer
    Function ContarEstudioEnProceso(ByVal id As Integer) As Integer
    Sub EliminarEstudio(ByVal id As Integer, ByVal db As IDataBase)
    ''' <summary>
    ''' Updates the participant number without an IDataBase argument, unlike
    ''' ActualizarMonitoreoEnEstudio, ActualizarCampoEvaluacionDelphy and
    ''' ActualizarEstudioTerminado.
    ''' </summary>
    Sub AdicionarNumeroParticipante(ByVal idEstudio As Integer, ByVal numeroParticipante As Integer)
    Function ConsultarPlanMejoramientoGeneralPoridEstudio(ByVal idEstudio As Integer, ByVal tipoPlan As Integer) As DsPlanMejoramientoGeneral
    ''' <summary>
    ''' No As clause, so it returns Object.
    ''' </summary>
    Function GuardarPlanMejoramientoGeneral(ByVal planMejoramientoGeneral As DsPlanMejoramientoGeneral, ByVal db As IDataBase)
    Sub ActualizarMonitoreoEnEstudio(ByVal idMonitoreo As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
    Function ConsultarEstudiosParaEvaluador(ByVal idArea As Integer) As DsEstudio
    Function ConsultarEstudiosPorUsuario(ByVal idUsuario As Integer) As DsEstudio
    ''' <summary>
    ''' The table, the column and the matching value all arrive as strings from the caller rather
    ''' than as typed keys.
    ''' </summary>
    Sub EliminacionEnCascada(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase)
    Function ConsultarTablasEliminacionCascada(ByVal nombreTabla As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
    Sub ActualizarCampoEvaluacionDelphy(ByVal idEstudio As Integer, ByVal evaluacionDelphy As Boolean, ByVal db As IDataBase)
    Function ConsultarExistenciaDeProcesoEnEstudio(ByVal idProcesoEmpresa As Integer) As DsEstudio
    ''' <summary>
    ''' Takes the same table, column and criterion as EliminacionEnCascada but returns a
    ''' DsTablasEliminacionCascada set instead of deleting.
    ''' </summary>
    Function ConsultarIdentidicadoresTablasNietas(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
    Function ConsultarExistenciaColumnaEnTabla(ByVal nombreTabla As String, ByVal columna As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
    Function ConsultarNombreClavePrimaria(ByVal nombreTabla As String, ByVal db As IDataBase) As String
    Sub ActualizarEstudioTerminado(ByVal idEstudio As Integer, ByVal terminado As Boolean, ByVal db As IDataBase)

End Interface
End Namespace
