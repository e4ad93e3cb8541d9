Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEscenarioCategoria

        Function ReporteRelacionEscenariosCategoriasRiesgo(ByVal idEstudio As Integer) As DataSet

    End Interface
End Namespace
