' Declares the data-access contract for organizational areas, where each lookup returns a
' DsAreaOrganizacional filtered by company, zone, area id, name or code. Only
' GuardarAreaOrganizacional and EliminarAreaOrganizacional take an IDataBase from the caller. The
' remaining members receive only ids or text.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>AreaOrganizacional</c>
    Public Interface IDaoAreaOrganizacional

        Function ConsultarAreaOrganizacionalPoridEmpresa(ByVal idEmpresa As Integer) As DsAreaOrganizacional

        Function ConsultarAreaOrganizacionalPoridZona(ByVal IdZona As Integer) As DsAreaOrganizacional

        Function GuardarAreaOrganizacional(ByVal areaOrganizacional As DsAreaOrganizacional, ByVal db As IDataBase) As Integer

        Function ConsultarAreaOrganizacionalPoridEmpresaAndnombreArea(ByVal idEmpresa As Integer, ByVal nombreZona As String) As DsAreaOrganizacional

        Function ConsultarAreaOrganizacionalPoridArea(ByVal idArea As Integer) As DsAreaOrganizacional

        Sub EliminarAreaOrganizacional(ByVal id As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Returns an Integer count keyed on the area id, and takes no IDataBase argument.
        ''' </summary>
        Function ContarAreaOrganizacionalEnEstudioArea(ByVal id As Integer) As Integer

        Function ConsultarAreaOrganizacionalPoridAreaAndPoridEmpresa(ByVal idArea As Integer, ByVal idEmpresa As Integer) As DsAreaOrganizacional
        Function ConsultarAreaOrganizacionalPornombreAreaAndPoridEmpresa(ByVal nombre As String, ByVal idEmpresa As Integer) As DsAreaOrganizacional

        Function ConsultarAreaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAreaOrganizacional

        Sub ActualizarAreaTieneOficina(ByVal idArea As Integer)

        ''' <summary>
        ''' Unlike EliminarAreaOrganizacional, this receives no IDataBase, only the area id and a
        ''' user id.
        ''' </summary>
        Sub ActualizarUsuarioParaEliminacionDeArea(ByVal id As Integer, ByVal idUsuario As Integer)
    End Interface

End Namespace
