Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for control types; its single read takes no parameters, not even a company id.
    ''' </summary>
    Public Interface IDaoTipoControl

        Function ConsultarTipoControl() As DsTipoControl

    End Interface
End Namespace
