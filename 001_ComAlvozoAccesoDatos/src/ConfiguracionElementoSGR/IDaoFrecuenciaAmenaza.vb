Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoFrecuenciaAmenaza

        Function ConsultarFrecuenciaAmenazaPoridFrecuencia(ByVal idFrecuencia As Integer) As DsFrecuenciaOcurrencia

    End Interface
End Namespace
