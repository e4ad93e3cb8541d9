Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEscenarioObjetivoEstudio

        Function ReporteEscenariosObjetivosControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet

    End Interface
End Namespace
