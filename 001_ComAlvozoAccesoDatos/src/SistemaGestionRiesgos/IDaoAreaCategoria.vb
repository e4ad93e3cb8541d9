Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Contract for links between a study area and a study category as DsAreaCategoria, read by the
    ''' pair idEstudioArea and idEstudioCategoria.
    ''' </summary>
    Public Interface IDaoAreaCategoria

        Function ConsultarAmenazasEnAreaAndCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsAreaCategoria
        Function ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsAreaCategoria
        ''' <summary>
        ''' GuardarEscenarioArea, InsertarAreaCategoria and ActualizarAreaCategoria share one
        ''' signature: a dataset and an IDataBase in, an Integer out. Only the name tells them
        ''' apart.
        ''' </summary>
        Function GuardarEscenarioArea(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer
        Function InsertarAreaCategoria(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer
        Function ActualizarAreaCategoria(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Study-wide report returned as an untyped DataSet, so its columns are not checked at
        ''' compile time.
        ''' </summary>
        Function ReporteRelacionAreasCategoriasRiesgo(ByVal IdEstudio As Integer) As DataSet
        Sub EliminarAreaCategoria(ByVal idAreaCategoria As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
