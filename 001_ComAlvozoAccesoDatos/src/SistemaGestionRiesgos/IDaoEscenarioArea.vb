Namespace SistemaGestionRiesgos
    Public Interface IDaoEscenarioArea

    End Interface
End Namespace
