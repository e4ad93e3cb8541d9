Imports Spring.Context
Imports Spring.Context.Support

''' <summary>
''' Nombres de los servicios de negocio en el contenedor Spring.NET y la consulta que los resuelve.
''' Cada valor es igual al nombre de su campo, como en LocalizadorAccesoDatos.
''' </summary>
Public Class LocalizadorServicios

    Public Shared ConfiguracionEmpresa As String = "ConfiguracionEmpresa"
    Public Shared ConfiguracionElementoSGR As String = "ConfiguracionElementoSGR"
    Public Shared PistasAuditoria As String = "PistasAuditoria"
    Public Shared SistemaGestionRiesgosEtapaUno As String = "SistemaGestionRiesgosEtapaUno"
    Public Shared SistemaGestionRiesgosEtapaDos As String = "SistemaGestionRiesgosEtapaDos"
    Public Shared SistemaGestionRiesgosEtapaTres As String = "SistemaGestionRiesgosEtapaTres"
    Public Shared SistemaGestionRiesgosEtapaCuatro As String = "SistemaGestionRiesgosEtapaCuatro"

    Public Shared audConfiguracionEmpresa As String = "audConfiguracionEmpresa"
    Public Shared audConfiguracionAuditoria As String = "audConfiguracionAuditoria"
    Public Shared audConfiguracionElementoSGR As String = "audConfiguracionElementoSGR"
    Public Shared audPlaneacionAuditoria As String = "audPlaneacionAuditoria"


    '########################################################################################
    '== FUNCIONES / PROCEDIMIENTOS
    '########################################################################################
    Public Shared Function ObtenerServicio(ByVal NombreServicio As String) As Object
        'Obtener Objeto
        Dim ctx As IApplicationContext = ContextRegistry.GetContext

        Return ctx.GetObject(NombreServicio)
    End Function

End Class
