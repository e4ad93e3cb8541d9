' Declares alert-sending data access: alerts for a given date, a staff member's e-mail rows, and a
' per-alert sent flag update.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace EnvioDeAlertas
    Public Interface IDaoEnvioAlertas

#Region "Envio de alertas"

        Function ConsultarAlertasSegunFechaActual(ByVal fecha As Date) As DsEnvioAlertas

        Function ConsultarCorreosDeFuncionario(ByVal idFuncionario As Integer) As DsEnvioAlertas

        Sub ActualizacionDeAlesrtaEnviada(ByVal idAlerta As Integer, ByVal enviada As Boolean)

#End Region

    End Interface
End Namespace
