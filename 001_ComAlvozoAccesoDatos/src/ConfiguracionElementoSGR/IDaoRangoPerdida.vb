Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoRangoPerdida

        Function ConsultarRangoPerdidasPoridRango(ByVal idRango As Integer) As DsRangoPerdida

    End Interface
End Namespace
