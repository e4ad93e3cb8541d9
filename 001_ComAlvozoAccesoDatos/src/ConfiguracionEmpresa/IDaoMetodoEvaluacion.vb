' Declares read-only access to evaluation methods through one parameterless call and one lookup by
' method id, each returning DsMetodoEvaluacion.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>MetodoEvaluacion</c>
    Public Interface IDaoMetodoEvaluacion

        Function ObtenerMetodo() As DsMetodoEvaluacion

        Function ConsultarMetodoEvaluacionPoridMetodo(IdMetodo As Integer) As DsMetodoEvaluacion
    End Interface

End Namespace
