Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa

''' <summary>
''' Clase de Lógica de Negocio Implementada para las pistas de auditoría: los cambios registrados
''' en las tablas de la empresa y en las de un estudio.
''' </summary>
Public Class PistasAuditoria
    Implements IPistasAuditoria

    Public Function ConsultarCambiosEnTabla(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet Implements IPistasAuditoria.ConsultarCambiosEnTabla
        Dim dao As IDaoRastrosCambios = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRastrosCambios)
        Return dao.ConsultarCambiosEnTabla(parametrosConsultaCambios)
    End Function

    Public Function ConsultarCambiosEnTablasEstudio(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet Implements IPistasAuditoria.ConsultarCambiosEnTablasEstudio
        Dim dao As IDaoRastrosCambiosEGR = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRastrosCambiosEGR)
        Return dao.ConsultarCambiosEnTablaEnEGR(parametrosConsultaCambios)
    End Function

End Class
