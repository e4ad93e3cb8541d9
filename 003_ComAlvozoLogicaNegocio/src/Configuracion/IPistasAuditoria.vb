' Declares two queries that each take a DsConsultaCambios parameter set and return an untyped
' DataSet.
Option Strict On
Option Explicit On


Namespace Configuracion
    Public Interface IPistasAuditoria

        Function ConsultarCambiosEnTabla(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet
        Function ConsultarCambiosEnTablasEstudio(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet

    End Interface
End Namespace
