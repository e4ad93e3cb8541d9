Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for category-to-threat links as DsRiesgoAmenaza, read by category, by category and
    ''' threat, or by category and study. GuardarRiesgoAmenaza returns an Integer.
    ''' </summary>
    Public Interface IDaoRiesgoAmenaza

        Function ConsultarRiesgoAmenazaPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenaza
        ''' <summary>
        ''' Takes a study id as well as the category id; unlike the other reads, the study narrows
        ''' the result.
        ''' </summary>
        Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenaza
        Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoAndidAmenaza(ByVal idCategoriaRiesgo As Integer, ByVal idAmenaza As Integer) As DsRiesgoAmenaza
        Function GuardarRiesgoAmenaza(ByVal riesgoAmenaza As DsRiesgoAmenaza, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one link id, read without the IDataBase that EliminarRiesgoAmenaza
        ''' uses.
        ''' </summary>
        Function ContarRiesgoAmenazaEnEstudio(ByVal id As Integer) As Integer
        Sub EliminarRiesgoAmenaza(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
