Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for treatment-action priorities: a read per company id and a save of
    ''' DsPrioridadAccionTratamiento on the caller's IDataBase that returns nothing.
    ''' </summary>
    Public Interface IDaoPrioridadAccionTratamiento

        Function ConsultarPrioridadAccionTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsPrioridadAccionTratamiento
        Sub GuardarPrioridadAccionTratamiento(ByVal prioridad As DsPrioridadAccionTratamiento, ByVal db As IDataBase)

    End Interface
End Namespace
