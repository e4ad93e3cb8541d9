' Declares queries for candidate audit work per audited entity: basic data, objectives, scope,
' responsible staff and expenses. Most are keyed by the candidate work id and return
' DsTrabajoAudCandidato or DsOtrosGastos.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoProgramacionVisitasPorEntidad

        Function ConsultarDatosBasicosDeTranbajosPorEntidad(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer) As DsTrabajoAudCandidato
        Function ConsultarObjetivosTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Int32) As DsTrabajoAudCandidato
        Function ConsultarAlcanceTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Int32) As DsTrabajoAudCandidato
        Function ConsultarResponsablesTrabajoASerRevisado(ByVal idTrabajoAudCandidato As Int32, ByVal idResponsable As Int32) As DsTrabajoAudCandidato
        ''' <summary>
        ''' The Internas variant adds a fiscal year and a company to the same candidate and
        ''' responsible ids.
        ''' </summary>
        Function ConsultarResponsablesTrabajoASerRevisadoInternas(ByVal idTrabajoAudCandidato As Int32, ByVal idResponsable As Int32, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        ''' <summary>
        ''' The concept id is an optional string that defaults to an empty string. The Externas
        ''' query below takes only the work id.
        ''' </summary>
        Function ConsultarGastosPorTrabajoauditoria(ByVal idTrabajoAudCandidato As Int32, ByVal annoFiscal As Int32, ByVal idEmpresa As Int32, Optional ByVal idConcepto As String = "") As DsOtrosGastos
        Function ConsultarGastosExternas(ByVal idTrabajoAudCandidato As Int32) As DsOtrosGastos
    End Interface

End Namespace
