Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoAmenaza

        Function ConsultarAmenazaPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenaza

    End Interface
End Namespace
