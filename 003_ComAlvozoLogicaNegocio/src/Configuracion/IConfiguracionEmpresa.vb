' Declares the business operations for company setup: the company itself, sectors and company
' types, macroprocesses, zones, organizational areas, positions, staff with their e-mail
' addresses, offices, processes and users. Most entities follow a list, load, save, delete and
' search pattern over typed datasets. Lists are scoped by company, while offices are scoped by
' area instead. Option Strict is on, so callers must convert any member result typed as Object
' explicitly.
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
        ''' Returns the typed company DataTable directly rather than the whole DsEmpresa dataset,
        ''' and takes no filter.
        ''' </summary>
        Function ConsultarEmpresa() As DsEmpresa.TblEmpresaDataTable
        ''' <summary>
        ''' Returns Object, as do GuardarFuncionario, GuardarCorreo and GuardarProceso; with Option
        ''' Strict on, callers need an explicit conversion to use the value.
        ''' </summary>
        Function GuardarEmpresa(ByVal empresa As DsEmpresa) As Object
        ''' <summary>
        ''' Pairs a company id with a method id; method records are read as DsMetodoEvaluacion
        ''' through CargarMetodo and ObtenerMetodo, and ObtenerNombreMetodoPorEmpresa returns its
        ''' result per company as a DsEmpresa.
        ''' </summary>
        Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer)
        Function CargarEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa
        Sub EliminarEmpresa(ByVal IdEmpresa As Integer)
        Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal idTipoEmpresa As Integer) As DsTipoEmpresa

#End Region

#Region "Sector Economico"
        Sub GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa)
        ''' <summary>
        ''' The parameter is named tipoE but its type is DsSectorEconomico, the type that
        ''' CargarSectorEconomico returns.
        ''' </summary>
        Sub GuardarSectorEconomico(ByVal tipoE As DsSectorEconomico)
        Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico
        Function ConsultarSectorEconomico() As DsSectorEconomico
#End Region

#Region "Macroprocesos"

        Function ConsultarMacroprocesos(ByVal IdEmpresa As Integer) As DsMacroproceso
        Function ObtenerTipoMacroproceso(ByVal idEmpresa As Integer) As DsTipoMacroproceso.TblTipoMacroprocesoDataTable ' Obtener los tipos de macroprocesos

        Function CargarTipoMacroproceso(ByVal IdTipoMacroproceso As Integer) As DsTipoMacroproceso

        Sub GuardarMacroproceso(ByVal macroproceso As DsMacroproceso)
        Function CargarMacroproceso(ByVal IdMacroproceso As Integer) As DsMacroproceso
        Sub EliminarMacroproceso(ByVal IdMacroproceso As Integer)
#End Region

#Region "Zonas Geograficas"

        Function ConsultarZonas(ByVal IdEmpresa As Integer) As DsZonaGeografica
        Function CargarZona(ByVal IdZona As Integer) As DsZonaGeografica
        Sub GuardarZona(ByVal zona As DsZonaGeografica)
        Sub EliminarZonaGeografica(ByVal idZona As Integer)
        ''' <summary>
        ''' Declared in the zones region with a parameter named zona, but it takes a
        ''' DsTipoMacroproceso and pairs with CargarTipoMacroproceso.
        ''' </summary>
        Sub GuardarTipoMacroproceso(ByVal zona As DsTipoMacroproceso)
#End Region

#Region "Areas"

        Function ConsultarAreas(ByVal IdEmpresa As Integer) As DsAreaOrganizacional
#End Region

#Region "Funcionarios"

        Function ConsultarFuncionarios(ByVal IdEmpresa As Integer) As DsFuncionario

#End Region

#Region "Menu Actualizacion Empresa"
        Function ConsultarTipoEmpresa() As DsTipoEmpresa
#End Region

#Region "Estimacion-Empresa.Metodo"

        Function CargarMetodo(ByVal IdMetodo As Integer) As DsMetodoEvaluacion
        Function ObtenerMetodo() As DsMetodoEvaluacion

#End Region


#Region "Areas Organizacionales"

        Function CargarAreaOrganizacional(ByVal IdArea As Integer) As DsAreaOrganizacional

        ''' <summary>
        ''' Saving an area returns an Integer, and deleting one needs the acting user id, unlike
        ''' most other deletes in this contract.
        ''' </summary>
        Function GuardarAreaOrganizacional(ByVal area As DsAreaOrganizacional) As Integer
        Sub EliminarAreaOrganizacional(ByVal IdArea As Integer, ByVal idUsuario As Integer)
        ''' <summary>
        ''' Name searches for areas, positions and offices take the name first and the scope id
        ''' second, while BuscarProcesoPorDescripcion takes the company first; Option Strict turns a
        ''' swapped String and Integer into a compile error.
        ''' </summary>
        Function BuscarAreaPorIdentificador(ByVal idArea As Integer, ByVal idEmpresa As Integer) As DsAreaOrganizacional
        Function BuscarAreaPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As DsAreaOrganizacional

#End Region

#Region "Cargos"


        Function ConsultarCargos(ByVal IdEmpresa As Integer) As DsCargo
        Function ConsultarCargoPoridArea(ByVal idArea As Integer) As DsCargo

#End Region

#Region "Eliminar cargo"
        Sub EliminarCargo(ByVal idCargo As Integer)
#End Region


#Region "Cargos-Busqueda"

        Function BuscarCargoPorIdentificador(ByVal idCargo As Integer, ByVal idEmpresa As Integer) As DsCargo
        Function BuscarCargoPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As DsCargo

#End Region

#Region "Funcionarios"

        ''' <summary>
        ''' Saves a staff member together with a DsCorreo in one call; GuardarCorreo saves addresses
        ''' on their own, and ConsultarCorreos lists them per staff id.
        ''' </summary>
        Function GuardarFuncionario(ByVal funcionario As DsFuncionario, ByVal correo As DsCorreo) As Object
        Function ConsultarFuncionario(ByVal IdFuncionario As Integer) As DsFuncionario
        ''' <summary>
        ''' Unlike the area and position searches, the staff id search takes no company id; the name
        ''' search does.
        ''' </summary>
        Function BuscarFuncionarioPorIdentificador(ByVal idFuncionario As Integer) As DsFuncionario
        Function BuscarFuncionarioPorNombre(ByVal nombreFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario
        Sub EliminarFuncionario(ByVal idFuncionario As Integer)

#End Region

#Region "Funcionario-Correo"

        Function GuardarCorreo(ByVal correo As DsCorreo) As Object
        Function ConsultarCorreos(ByVal IdFuncionario As Integer) As DsCorreo
        Function ConsultarCorreoPorIdCorreo(ByVal idCorreo As Integer) As DsCorreo
        Sub EliminarCorreo(ByVal idCorreo As Integer)

#End Region

        Function CargarCargo(ByVal idCargo As Integer) As DsCargo
        Sub Guardarcargo(ByVal cargo As DsCargo)
        Function ObtenerNombreFuncionarioPorIdCorreo(ByVal idCorreo As Integer) As DsFuncionario

        'Metodos adicionados del 7 al 9 de mayo.
        Function ObtenerNombreMetodoPorEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa
        Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As DsFuncionario


        ''' <summary>
        ''' Offices are listed, loaded, searched and flagged through area ids, and
        ''' ActualizarAreaTieneOficina takes only the area id.
        ''' </summary>
        Sub GuardarOficina(ByVal oficina As DsOficina)
        Function CargarOficina(ByVal IdOficina As Integer) As DsOficina
        Function ConsultarOficinas(ByVal idArea As Integer) As DsOficina
        Sub EliminarOficina(ByVal idOficina As Integer)
        Function BuscarOficinaPorIdentificador(ByVal idOficina As Integer, ByVal idArea As Integer) As DsOficina
        Function BuscarOficinaPorNombre(ByVal nombreOficina As String, ByVal idArea As Integer) As DsOficina
        Sub ActualizarAreaTieneOficina(ByVal idArea As Integer)

        ''' <summary>
        ''' Returns the same DsOficina type as ConsultarOficinas for an area id, so both results can
        ''' be handled the same way.
        ''' </summary>
        Function ConsultarOficinasRealesYFicticias(ByVal idArea As Integer) As DsOficina

        Sub EliminarTipoProceso(ByVal idTipoProceso As Integer)

        'Usuarios

        Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal UsuarioLogin As Integer) As Integer

        ''' <summary>
        ''' Takes both ids as String, while the other user queries take Integer ids; with Option
        ''' Strict on, Integer values must be converted before the call.
        ''' </summary>
        Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As DsUsuario

        Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario
        Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer) As DsUsuario
        Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario

        Sub EliminarUsuario(ByVal id As Integer)
        Function ConsultarPerfiles() As DsPerfil
        Function ConsultarProcesosPorEmpresa(ByVal idEmpresa As Integer) As DsProcesoEmpresa
        Sub EliminarProcesoDeEmpresa(ByVal idProcesoEmpresa As Integer)

        Function ConsultarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer) As DsProcesoEmpresa
        Function GuardarProceso(ByVal proceso As DsProcesoEmpresa) As Object
        Function BuscarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer, ByVal idEmpresa As Integer) As DsProcesoEmpresa
        Function BuscarProcesoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionProceso As String) As DsProcesoEmpresa
        Function ConsultarDatosOficinaAndArea(ByVal idOficina As Integer) As DsOficina
        Function consultarFuncionariosPorArea(ByVal idArea As Integer) As DsFuncionario
        Function ConsultarEmpresaE1() As DsEmpresa

    End Interface
End Namespace
