' Declares a single update keyed by a staff member id, with no declared return type.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa

    Public Interface IDaoDescripcion
        Function ActualizarDescripcion(ByVal idFuncionario As Integer)

    End Interface
End Namespace
