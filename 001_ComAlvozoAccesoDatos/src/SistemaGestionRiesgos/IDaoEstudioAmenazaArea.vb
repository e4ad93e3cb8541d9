Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaArea

        Function ContarIdEstudioAmenazaEnEstudioAmenazaArea(ByVal idEstudioAmenaza As Integer) As Integer
        Function ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual(ByVal idEstudio As Integer) As DataSet

    End Interface
End Namespace
