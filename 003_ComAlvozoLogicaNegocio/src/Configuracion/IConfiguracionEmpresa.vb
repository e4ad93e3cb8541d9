Option Strict On
Option Explicit On

Imports Spring.Context

Namespace Configuracion
    ''' <summary>
    ''' Contiene los métodos de negocio referentes al módulo de configuración
    ''' </summary>
    ''' <remarks>
    ''' Opción de menú Empresa del módulo de configuración de la Aplicación
    ''' </remarks>
    Public Interface IConfiguracionEmpresa


#Region "Empresa"

        ''' <summary>
        ''' Returns the DataTable itself, not the DsEmpresa DataSet that CargarEmpresa returns.
        ''' </summary>
        Function ConsultarEmpresa() As Data.DsEmpresa.TblEmpresaDataTable
        ''' <summary>
        ''' Typed Object under Option Strict On, so callers need an explicit conversion such as
        ''' CType or DirectCast.
        ''' </summary>
        Function GuardarEmpresa(ByVal empresa As Data.DsEmpresa) As Object
        ''' <summary>
        ''' Both arguments are Integer. Company id comes first and method id second, and a swap
        ''' compiles.
        ''' </summary>
        Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer)
        Function CargarEmpresa(ByVal IdEmpresa As Integer) As Data.DsEmpresa
        Sub EliminarEmpresa(ByVal IdEmpresa As Integer)
        Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal idTipoEmpresa As Integer) As Data.DsTipoEmpresa

#End Region

#Region "Sector Economico"
        Sub GuardarTipoEmpresa(ByVal tipoE As Data.DsTipoEmpresa)
        Sub GuardarSectorEconomico(ByVal tipoE As Data.DsSectorEconomico)
        Function CargarSectorEconomico(ByVal idSectorE As Integer) As Data.DsSectorEconomico
        Function ConsultarSectorEconomico() As Data.DsSectorEconomico
#End Region

#Region "Macroprocesos"

        Function ConsultarMacroprocesos(ByVal IdEmpresa As Integer) As Data.DsMacroproceso
        Function ObtenerTipoMacroproceso(ByVal idEmpresa As Integer) As Data.DsTipoMacroproceso.TblTipoMacroprocesoDataTable ' Obtener los tipos de macroprocesos

        Function CargarTipoMacroproceso(ByVal IdTipoMacroproceso As Integer) As Data.DsTipoMacroproceso

        Sub GuardarMacroproceso(ByVal macroproceso As Data.DsMacroproceso)
        Function CargarMacroproceso(ByVal IdMacroproceso As Integer) As Data.DsMacroproceso
        Sub EliminarMacroproceso(ByVal IdMacroproceso As Integer)
#End Region

#Region "Zonas Geograficas"

        Function ConsultarZonas(ByVal IdEmpresa As Integer) As Data.DsZonaGeografica
        Function CargarZona(ByVal IdZona As Integer) As Data.DsZonaGeografica
        Sub GuardarZona(ByVal zona As Data.DsZonaGeografica)
        Sub EliminarZonaGeografica(ByVal idZona As Integer)
        Sub GuardarTipoMacroproceso(ByVal zona As Data.DsTipoMacroproceso)
#End Region

#Region "Areas"

        Function ConsultarAreas(ByVal IdEmpresa As Integer) As Data.DsAreaOrganizacional
#End Region

#Region "Funcionarios"

        Function ConsultarFuncionarios(ByVal IdEmpresa As Integer) As Data.DsFuncionario

#End Region

#Region "Menu Actualizacion Empresa"
        Function ConsultarTipoEmpresa() As Data.DsTipoEmpresa
#End Region

#Region "Estimacion-Empresa.Metodo"

        Function CargarMetodo(ByVal IdMetodo As Integer) As Data.DsMetodoEvaluacion
        Function ObtenerMetodo() As Data.DsMetodoEvaluacion

#End Region


#Region "Areas Organizacionales"

        Function CargarAreaOrganizacional(ByVal IdArea As Integer) As Data.DsAreaOrganizacional

        Function GuardarAreaOrganizacional(ByVal area As Data.DsAreaOrganizacional) As Integer
        ''' <summary>
        ''' The second Integer is the acting user's id, not the company id.
        ''' </summary>
        Sub EliminarAreaOrganizacional(ByVal IdArea As Integer, ByVal idUsuario As Integer)
        Function BuscarAreaPorIdentificador(ByVal idArea As Integer, ByVal idEmpresa As Integer) As Data.DsAreaOrganizacional
        ''' <summary>
        ''' Name comes first and company id second, the reverse of the identifier search above.
        ''' </summary>
        Function BuscarAreaPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As Data.DsAreaOrganizacional

#End Region

#Region "Cargos"


        Function ConsultarCargos(ByVal IdEmpresa As Integer) As Data.DsCargo
        Function ConsultarCargoPoridArea(ByVal idArea As Integer) As Data.DsCargo

#End Region

#Region "Eliminar cargo"
        Sub EliminarCargo(ByVal idCargo As Integer)
#End Region


#Region "Cargos-Busqueda"

        Function BuscarCargoPorIdentificador(ByVal idCargo As Integer, ByVal idEmpresa As Integer) As Data.DsCargo
        Function BuscarCargoPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As Data.DsCargo

#End Region

#Region "Funcionarios"

        ''' <summary>
        ''' Saves the staff member together with an e-mail dataset in one call. The result is Object
        ''' and needs an explicit conversion.
        ''' </summary>
        Function GuardarFuncionario(ByVal funcionario As Data.DsFuncionario, ByVal correo As Data.DsCorreo) As Object
        Function ConsultarFuncionario(ByVal IdFuncionario As Integer) As Data.DsFuncionario
        Function BuscarFuncionarioPorIdentificador(ByVal idFuncionario As Integer) As Data.DsFuncionario
        Function BuscarFuncionarioPorNombre(ByVal nombreFuncionario As String, ByVal idEmpresa As Integer) As Data.DsFuncionario
        Sub EliminarFuncionario(ByVal idFuncionario As Integer)

#End Region

#Region "Funcionario-Correo"

        ''' <summary>
        ''' The result is Object and needs an explicit conversion under Option Strict On.
        ''' </summary>
        Function GuardarCorreo(ByVal correo As Data.DsCorreo) As Object
        Function ConsultarCorreos(ByVal IdFuncionario As Integer) As Data.DsCorreo
        Function ConsultarCorreoPorIdCorreo(ByVal idCorreo As Integer) As Data.DsCorreo
        Sub EliminarCorreo(ByVal idCorreo As Integer)

#End Region

        Function CargarCargo(ByVal idCargo As Integer) As Data.DsCargo
        Sub Guardarcargo(ByVal cargo As Data.DsCargo)
        Function ObtenerNombreFuncionarioPorIdCorreo(ByVal idCorreo As Integer) As Data.DsFuncionario

        'Metodos adicionados del 7 al 9 de mayo.
        Function ObtenerNombreMetodoPorEmpresa(ByVal IdEmpresa As Integer) As Data.DsEmpresa
        Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As Data.DsFuncionario


        Sub GuardarOficina(ByVal oficina As Data.DsOficina)
        Function CargarOficina(ByVal IdOficina As Integer) As Data.DsOficina
        Function ConsultarOficinas(ByVal idArea As Integer) As Data.DsOficina
        Sub EliminarOficina(ByVal idOficina As Integer)
        ''' <summary>
        ''' Offices are scoped by area, not company, so the second argument is an area id.
        ''' </summary>
        Function BuscarOficinaPorIdentificador(ByVal idOficina As Integer, ByVal idArea As Integer) As Data.DsOficina
        Function BuscarOficinaPorNombre(ByVal nombreOficina As String, ByVal idArea As Integer) As Data.DsOficina
        Sub ActualizarAreaTieneOficina(ByVal idArea As Integer)

        Function ConsultarOficinasRealesYFicticias(ByVal idArea As Integer) As Data.DsOficina

        Sub EliminarTipoProceso(ByVal idTipoProceso As Integer)

        'Usuarios

        Function GuardarUsuario(ByVal Usuario As Data.DsUsuario, ByVal UsuarioLogin As Integer) As Integer

        ''' <summary>
        ''' Both ids are taken as String here, unlike the Integer ids used everywhere else. Callers
        ''' must convert them.
        ''' </summary>
        Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As Data.DsUsuario

        Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As Data.DsUsuario
        Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer) As Data.DsUsuario
        Function ConsultarUsuarioPorLogin(ByVal login As String) As Data.DsUsuario

        Sub EliminarUsuario(ByVal id As Integer)
        Function ConsultarPerfiles() As Data.DsPerfil
        Function ConsultarProcesosPorEmpresa(ByVal idEmpresa As Integer) As Data.DsProcesoEmpresa
        Sub EliminarProcesoDeEmpresa(ByVal idProcesoEmpresa As Integer)

        Function ConsultarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer) As Data.DsProcesoEmpresa
        ''' <summary>
        ''' The result is Object and needs an explicit conversion.
        ''' </summary>
        Function GuardarProceso(ByVal proceso As Data.DsProcesoEmpresa) As Object
        Function BuscarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer, ByVal idEmpresa As Integer) As Data.DsProcesoEmpresa
        ''' <summary>
        ''' Company id comes first here, unlike BuscarAreaPorNombre and BuscarCargoPorNombre.
        ''' </summary>
        Function BuscarProcesoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionProceso As String) As Data.DsProcesoEmpresa
        Function ConsultarDatosOficinaAndArea(ByVal idOficina As Integer) As Data.DsOficina
        Function consultarFuncionariosPorArea(ByVal idArea As Integer) As Data.DsFuncionario
        Function ConsultarEmpresaE1() As Data.DsEmpresa

    End Interface
End Namespace
