' Sets out the sixth-stage contract linking study areas with controls. Automatic and manual
' controls are listed per study area. Executing and supervising cargos are looked up per area and
' area-control row, and the chosen pair is saved back in one DsEstudioAreaControl. Areas per study
' can be read with an actualizarEstado flag and their print selection saved.
Imports Com.Alvozo.Modelo
Imports Com.Alvozo.Modelo.DsIncumplimiento

Namespace SistemaGestionRiesgos

    Public Interface ISistemaGestionRiesgosEtapaSeis
#Region "Try Catch"

        Function ConsultarControlesAutomaticosPorArea(ByVal idEstudioArea As Integer) As DsEstudioAreaControl
        Function ConsultarControlesManualesPorArea(ByVal idEstudioArea As Integer) As DsEstudioAreaControl
        Sub ActualizacionRelacionAreaControl(ByVal idEstudio As Integer)
        Function ConsultarCargosSupervisores(ByVal idAreaSupervisora As Integer, ByVal idEstudioAreaControl As Integer) As DsCargo
        Function ConsultarCargosEjecutores(ByVal idAreaEjecutora As Integer, ByVal idEstudioAreaControl As Integer) As DsCargo
        Sub GuardarCargoEjecutorYCargoSupervisor(ByVal control As DsEstudioAreaControl)

        Function CargarControlPorIdEstudioAreaControl(ByVal idEstudioAreaControl As Integer) As DsEstudioAreaControl

#End Region
        Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioArea
        Sub ActualizarSeleccionImprimirDeEstudioArea(ByVal areas As DsEstudioArea)

    End Interface

End Namespace
