' Declares storage for the security-level history kept per annual plan, per sector and per
' internal audit work, always passed as DsHistoricoNivelSeguridad. Besides the combined Guardar,
' it exposes separate insert and update calls. All three of these writes return Object.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoHistoricoNivelSeguridad


        Function ConsultarExistenciaHistoricoNivelSeguridad(ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaAuditora As Int32) As DsHistoricoNivelSeguridad
        Function GuardarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad)
        ''' <summary>
        ''' Maps a Decimal percentage to an Int32 level id; no company or year is passed in.
        ''' </summary>
        Function ConsultarIdentificarNivelSeguridadPorRango(ByVal porcentaje As Decimal) As Int32
        Function ConsultarHistoricoNivelSeguridadPorEmpresaAuditoraAndSector(ByVal idEmpresa As Int32, ByVal idSector As Int32, ByVal annoFiscal As Int32) As DsHistoricoNivelSeguridad
        Function ConsultarHistoricoNivelSeguridadInterna(ByVal idTrabajo As Int32, ByVal idTipoAuditoria As Int32, ByVal annofiscal As Int32, ByVal idempresaAuditora As Int32) As DsHistoricoNivelSeguridad
        Function InsertarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad) As Object
        Function ActualizarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad) As Object
    End Interface

End Namespace
