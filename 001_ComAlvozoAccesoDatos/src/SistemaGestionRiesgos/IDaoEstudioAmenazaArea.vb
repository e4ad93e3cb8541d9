Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Areas linked to study threats, plus risk and loss-range views per area. Insert and delete
    ''' use the caller's IDataBase, and the count, reads and report stand alone.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaArea

        Function ContarIdEstudioAmenazaEnEstudioAmenazaArea(ByVal idEstudioAmenaza As Integer) As Integer
        ''' <summary>
        ''' Returns an untyped DataSet for the whole study.
        ''' </summary>
        Function ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual(ByVal idEstudio As Integer) As DataSet
        Function InsertarEstudioAmenazaArea(ByVal fila As DsEstudioAmenazaArea.TblEstudioAmenazaAreaRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaArea(ByVal idEstudioAmenazaArea As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' Needs the study id as well as the study threat id.
        ''' </summary>
        Function ConsultarAreasAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaArea
        Function ConsultarRiesgoInherentePorAreaOrganizacional(ByVal idEstudio As Integer) As DsEstudioAmenazaArea
        Function ConsultarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea
        Function ConsultarNivelRiesgoInherentePorArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea
        ''' <summary>
        ''' Goes from a single link id back to a dataset carrying its study and area identifiers.
        ''' </summary>
        Function CargarIdentificadoresDeEstudioAndAreaOrganizacional(ByVal idEstudioAmenazaArea As Integer) As DsEstudioAmenazaArea
        ''' <summary>
        ''' Returns a DsRangoPerdidaEstudio, not an area dataset, for one study, area and level.
        ''' </summary>
        Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        ''' <summary>
        ''' Parameter order differs from the method above: range and level come first, then study
        ''' and area. All four are Integer, so a swapped call still compiles.
        ''' </summary>
        Function ConsultarAmenazasPorRangoPerdidaAndArea(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea

    End Interface
End Namespace
