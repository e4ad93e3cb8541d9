Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Studies and their maintenance. Members without an IDataBase stand alone. Members with one
    ''' run on the database object the caller passes, so a multi-step operation such as save,
    ''' cascade delete or terminate can share it.
    ''' </summary>
    Public Interface IDaoEstudio

        Function ConsultarEstudioPorIdEmpresa(ByVal idEmpresa As Integer) As DsEstudio
        ''' <summary>
        ''' This lookup and the next two share the same company-and-name signature; only their names
        ''' tell them apart.
        ''' </summary>
        Function ConsultarEstudioPoridEmpresaAndnombreEstudio(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
        Function ConsultarEstudioPoridEmpresaAndnombreEstudioParavalidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
        Function ConsultarEstudioPoridEmpresaAndnombreEstudioValidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio
        Function ConsultarEstudioPoridEstudio(ByVal idEstudio As Integer) As DsEstudio
        ''' <summary>
        ''' Keyed like ConsultarEstudioPoridEstudio but on the caller's IDataBase, so it can read
        ''' within a sequence of writes on that object.
        ''' </summary>
        Function ConsultarDatosPoridEstudio(ByVal idEstudio As Integer, ByVal db As IDataBase) As DsEstudio
        Function ConsultarEstudioPoridMacroproceso(ByVal idMacroproceso As Integer) As DsEstudio
        ''' <summary>
        ''' Deletes by study id on the caller's IDataBase. ContarEstudioEnAplicacion and
        ''' ContarEstudioEnProceso return Integer counts for the same kind of id.
        ''' </summary>
        Sub EliminarEstudio(ByVal id As Integer, ByVal db As IDataBase)
        Function GuardarEstudio(ByVal estudio As DsEstudio, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Takes no IDataBase, so it cannot join the caller's database object.
        ''' </summary>
        Sub AdicionarNumeroParticipante(ByVal idEstudio As Integer, ByVal numeroParticipante As Integer)
        ''' <summary>
        ''' The tipoPlan integer selects which plan is returned for the study.
        ''' </summary>
        Function ConsultarPlanMejoramientoGeneralPoridEstudio(ByVal idEstudio As Integer, ByVal tipoPlan As Integer) As DsPlanMejoramientoGeneral
        ''' <summary>
        ''' No return type is declared, so the function's result is typed Object and callers must
        ''' convert it.
        ''' </summary>
        Function GuardarPlanMejoramientoGeneral(ByVal planMejoramientoGeneral As DsPlanMejoramientoGeneral, ByVal db As IDataBase)
        Sub ActualizarMonitoreoEnEstudio(ByVal idMonitoreo As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
        Function ContarEstudioEnAplicacion(ByVal id As Integer) As Integer
        Function ContarEstudioEnProceso(ByVal id As Integer) As Integer
        Function ConsultarEstudioParaCreacion(ByVal idEstudio As Integer) As DsEstudio
        Function ConsultarEstudiosParaEvaluador(ByVal idArea As Integer) As DsEstudio
        Function ConsultarEstudiosPorUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer) As DsEstudio
        Sub EliminarAmenazaCategoriaCascada(ByVal idEstudioAmenaza As Integer)
        ''' <summary>
        ''' This member and the four Consultar members after ActualizarCampoEvaluacionDelphy take
        ''' table and column names and a criterion as Strings plus the caller's IDataBase. Together
        ''' they let a delete walk several related tables by name on one database object.
        ''' </summary>
        Sub EliminacionEnCascada(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase)
        ''' <summary>
        ''' Two overloads: this one takes an explicit flag and the caller's IDataBase. The
        ''' one-argument form passes no flag value.
        ''' </summary>
        Sub ActualizarCampoEvaluacionDelphy(ByVal idEstudio As Integer, ByVal evaluacionDelphy As Boolean, ByVal db As IDataBase)
        Sub ActualizarCampoEvaluacionDelphy(ByVal idEstudio As Integer)
        Function ConsultarExistenciaDeProcesoEnEstudio(ByVal idProcesoEmpresa As Integer) As DsEstudio
        Function ConsultarTablasEliminacionCascada(ByVal nombreTabla As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
        Function ConsultarIdentidicadoresTablasNietas(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
        Function ConsultarExistenciaColumnaEnTabla(ByVal nombreTabla As String, ByVal columna As String, ByVal db As IDataBase) As DsTablasEliminacionCascada
        ''' <summary>
        ''' Returns the key column name as a plain String instead of a dataset.
        ''' </summary>
        Function ConsultarNombreClavePrimaria(ByVal nombreTabla As String, ByVal db As IDataBase) As String
        ''' <summary>
        ''' Sets the study's finished flag from the Boolean argument on the caller's IDataBase.
        ''' </summary>
        Sub ActualizarEstudioTerminado(ByVal idEstudio As Integer, ByVal terminado As Boolean, ByVal db As IDataBase)
        ''' <summary>
        ''' This lookup and the list, similarity and report members below return untyped DataSet
        ''' objects.
        ''' </summary>
        Function ConsultarEstudioEmpresaUsuario(ByVal idEmpresa As Integer, ByVal idUsuario As Integer) As DataSet
        Function ListarEstudioAuditoria(ByVal idEmpresa As Integer) As DataSet
        ''' <summary>
        ''' Creating from an existing audit requires a new name and a user id. Creating from a study
        ''' needs only the study id.
        ''' </summary>
        Sub CrearAuditoriaDesdeAuditoria(ByVal idEstudio As Integer, ByVal Nombre As String, ByVal idUsuario As Integer)
        Sub CrearAuditoriaDesdeEstudio(ByVal idEstudio As Integer)
        ''' <summary>
        ''' Matches on company, study type and process ids together.
        ''' </summary>
        Function ConsultarAuditoriaSimilar(ByVal idEmpresa As Integer, ByVal idTipoEstudio As Integer, ByVal idProceso As Integer) As DataSet
        Function ReporteAuditorias(ByVal idEmpresa As Integer) As DataSet

    End Interface
End Namespace
