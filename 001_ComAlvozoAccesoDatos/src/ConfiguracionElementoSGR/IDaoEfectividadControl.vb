Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoEfectividadControl

        Function ConsultarEfectividadControl(ByVal idEmpresa As Integer) As DsEfectividadControl
        Function ConsultarEfectividadControlPoridEfectividadControl(ByVal idEfectividadControl As Integer) As DsEfectividadControl

    End Interface
End Namespace
