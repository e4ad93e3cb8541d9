Imports Spring.Context
Imports Spring.Context.Support

''' <summary>
''' Nombres de los servicios de negocio en el contenedor Spring.NET y la consulta que los resuelve.
''' Cada valor es igual al nombre de su propiedad, como en LocalizadorAccesoDatos; son propiedades
''' porque algunos llamadores las escriben con paréntesis.
''' </summary>
Public Class LocalizadorServicios

    Public Shared ReadOnly Property ConfiguracionEmpresa As String = "ConfiguracionEmpresa"
    Public Shared ReadOnly Property ConfiguracionElementoSGR As String = "ConfiguracionElementoSGR"
    Public Shared ReadOnly Property PistasAuditoria As String = "PistasAuditoria"
    Public Shared ReadOnly Property SistemaGestionRiesgosEtapaUno As String = "SistemaGestionRiesgosEtapaUno"
    Public Shared ReadOnly Property SistemaGestionRiesgosEtapaDos As String = "SistemaGestionRiesgosEtapaDos"
    Public Shared ReadOnly Property SistemaGestionRiesgosEtapaTres As String = "SistemaGestionRiesgosEtapaTres"
    Public Shared ReadOnly Property SistemaGestionRiesgosEtapaCuatro As String = "SistemaGestionRiesgosEtapaCuatro"

    Public Shared ReadOnly Property audConfiguracionEmpresa As String = "audConfiguracionEmpresa"
    Public Shared ReadOnly Property audConfiguracionAuditoria As String = "audConfiguracionAuditoria"
    Public Shared ReadOnly Property audConfiguracionElementoSGR As String = "audConfiguracionElementoSGR"
    Public Shared ReadOnly Property audPlaneacionAuditoria As String = "audPlaneacionAuditoria"


    '########################################################################################
    '== FUNCIONES / PROCEDIMIENTOS
    '########################################################################################
    Public Shared Function ObtenerServicio(ByVal NombreServicio As String) As Object
        'Obtener Objeto
        Dim ctx As IApplicationContext = ContextRegistry.GetContext

        Return ctx.GetObject(NombreServicio)
    End Function

End Class
