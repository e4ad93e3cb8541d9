' Declares one save of a DsAreaImplantaControl set, which takes the caller's IDataBase and returns
' an Integer, and two reads of that set keyed by a study-control id.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos

    Public Interface IDaoImplantacionControl

        Function GuardarEspecificacionesDeControl(ByVal especificacionesControl As DsAreaImplantaControl, ByVal db As IDataBase) As Integer
        Function ConsultarEspecificacionesDelControl(ByVal idEstudioControl As Integer) As DsAreaImplantaControl
        Function ConsultarDatosParaReporteDeEspecificacionesDeControl(ByVal idEstudioControl As Integer) As DsAreaImplantaControl

    End Interface

End Namespace
