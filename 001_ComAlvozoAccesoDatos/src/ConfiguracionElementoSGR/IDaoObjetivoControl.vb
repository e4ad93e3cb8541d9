Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoObjetivoControl

        Function ConsultarObjetivoControlPoridObjetivo(ByVal idObjetivo As Integer) As DsObjetivoControl
        Function ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(ByVal idEmpresa As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl

    End Interface
End Namespace
