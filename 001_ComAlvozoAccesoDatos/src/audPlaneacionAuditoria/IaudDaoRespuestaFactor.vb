' Declares data access for the possible answers to a risk factor and their weights, mostly
' returned as DsRespuestaFactor. One lookup returns the internal-answer dataset instead. Both
' saves take a caller-supplied IDataBase.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoRespuestaFactor

        ''' <summary>
        ''' The id parameter has no As clause, so it is typed Object, as in
        ''' ConsultarRespuestaFactorPorIdRespuestaFactor.
        ''' </summary>
        Function ConsultarRespuestaFactorPorIdRespuestaFactorInterna(ByVal idRespuestaFactor) As DsRespuestaFactorInterna
        Function ConsultarRespuestasPorFactorRiesgo(ByVal idFactorRiesgo As Integer) As DsRespuestaFactor
        Function ConsultarRespuestaPorDescripcionAndFactorValidarNombre(ByVal descripcionRespuesta As String, ByVal idFactorRiesgo As Integer) As DsRespuestaFactor
        Function GuardarRespuestaFactor(ByVal respuesta As DsRespuestaFactor, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Declares no return type, so its result is typed Object.
        ''' </summary>
        Function GuardarPesosRespuestaPorFactor(ByVal fila As DsRespuestaFactor.TblRespuestaFactorRow, ByVal db As IDataBase)
        Function ConsultarRespuestaFactorPorIdRespuestaFactor(ByVal idRespuestaFactor) As DsRespuestaFactor
        ''' <summary>
        ''' Returns a single Int32 score for one factor rather than a dataset.
        ''' </summary>
        Function ConsultarPuntajeMaximoPosibleParaFactorUnicaRespuesta(ByVal idFactorRiesgo As Int32) As Int32
        Function ConsultarRespuestaFactorPorIdfactor(ByVal idFactorriesgo As Object) As DsRespuestaFactor
    End Interface

End Namespace
