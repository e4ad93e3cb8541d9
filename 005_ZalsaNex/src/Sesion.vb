Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Datos del usuario que inició sesión, guardados en la sesión con la llave WebCambios.DATOS_SESION.
''' </summary>
Public Class Sesion

    ''' <summary>Perfiles que las páginas comparan por nombre.</summary>
    Public Enum perfilEnum
        Gestor_de_empresa = 14
        Lider_del_equipo = 18
        Consultor = 19
    End Enum

    Private _idUsuario As Integer
    Private _idPerfil As Integer
    Private _idEmpresa As Integer
    Private _login As String
    Private _nombreUsuario As String
    Private _apellidoUsuario As String
    Private _activo As Boolean
    Private _ip As String
    Private _logout As Boolean = False

    ''' <summary>
    ''' Carga los datos del usuario con el login dado, por el mismo servicio con que se valida el login.
    ''' </summary>
    Public Sub New(ByVal login As String, ByVal ip As String)
        Dim servicioConfiguracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsUsuario As DsUsuario = servicioConfiguracionEmpresa.ConsultarUsuarioPorLogin(login)

        _login = login
        _ip = ip
        If dsUsuario.TblUsuario.Count > 0 Then
            Dim usuario As DsUsuario.TblUsuarioRow = dsUsuario.TblUsuario(0)
            _idUsuario = usuario.idUsuario
            _login = usuario.login
            If Not usuario.IsidPerfilNull Then _idPerfil = usuario.idPerfil
            If Not usuario.IsidEmpresaNull Then _idEmpresa = usuario.idEmpresa
            If Not usuario.IsnombreUsuarioNull Then _nombreUsuario = usuario.nombreUsuario
            If Not usuario.IsapellidoUsuarioNull Then _apellidoUsuario = usuario.apellidoUsuario
            If Not usuario.IsactivoNull Then _activo = usuario.activo
        End If
    End Sub

    Public ReadOnly Property IdUsuario() As Integer
        Get
            Return _idUsuario
        End Get
    End Property

    Public ReadOnly Property IdPerfil() As Integer
        Get
            Return _idPerfil
        End Get
    End Property

    Public ReadOnly Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
    End Property

    Public ReadOnly Property Login() As String
        Get
            Return _login
        End Get
    End Property

    Public ReadOnly Property NombreUsuario() As String
        Get
            Return _nombreUsuario
        End Get
    End Property

    Public ReadOnly Property ApellidoUsuario() As String
        Get
            Return _apellidoUsuario
        End Get
    End Property

    Public ReadOnly Property Activo() As Boolean
        Get
            Return _activo
        End Get
    End Property

    Public ReadOnly Property IP() As String
        Get
            Return _ip
        End Get
    End Property

    ''' <summary>
    ''' Verdadero cuando el mismo usuario inició sesión en otro equipo y esta sesión quedó cerrada.
    ''' </summary>
    Public Property Logout() As Boolean
        Get
            Return _logout
        End Get
        Set(ByVal value As Boolean)
            _logout = value
        End Set
    End Property

End Class
