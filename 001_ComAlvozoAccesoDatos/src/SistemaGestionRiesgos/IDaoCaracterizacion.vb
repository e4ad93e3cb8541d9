Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Contract for characterising a study: its processes (DsProceso), its applications
    ''' (DsAplicacion) with their requirements and documentation, and its areas (DsEstudioArea). The
    ''' two report reads return untyped DataSets.
    ''' </summary>
    Public Interface IDaoCaracterizacion

        Function ConsultaReporteCaracterizacionProceso(ByVal idEstudio As Integer) As DataSet
        Function ConsultaReporteCaracterizacionAplicacion(ByVal idEstudio As Integer) As DataSet
        Function GuardarAplicacion(ByVal aplicacion As DsAplicacion, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' idArea and nombreArea are both Strings here, while the study and company ids are
        ''' Integers.
        ''' </summary>
        Function ConsultarAreasPoridEstudioAndIdEmpresa(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal idArea As String, ByVal nombreArea As String) As DsEstudioArea
        Function ConsultarAreasEmpresaEnEstudio(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioArea
        Function GuardarProceso(ByVal proceso As DsProceso, ByVal db As IDataBase) As Integer
        Function ConsultarProcesoPoridProceso(ByVal idProceso As Integer) As DsProceso
        Function ConsultarProcesoPoridEstudio(ByVal idEstudio As Integer) As DsProceso
        Function ConsultarAplicacionPoridEstudio(ByVal idEstudio As Integer) As DsAplicacion
        ''' <summary>
        ''' Takes no parameters and returns a DsOrigenSistema.
        ''' </summary>
        Function ConsultarOrigenSistema() As DsOrigenSistema
        ''' <summary>
        ''' GuardarRequerimiento and GuardarDocumentacion return nothing, unlike GuardarAplicacion
        ''' and GuardarProceso, which return an Integer. All four run on the caller's IDataBase.
        ''' </summary>
        Sub GuardarRequerimiento(ByVal requerimiento As DsRequerimientoAplicacion, ByVal db As IDataBase)
        Function ConsultarRequerimiento(ByVal idAplicacion As Integer) As DsRequerimientoAplicacion
        Sub GuardarDocumentacion(ByVal documentacion As DsDocumentacion, ByVal db As IDataBase)
        Function ConsultarDocumentacion(ByVal idAplicacion As Integer) As DsDocumentacion

    End Interface
End Namespace
