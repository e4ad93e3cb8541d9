Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio
Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Empresa</c>
    Public Interface IDaoEmpresa
        'Cargar consulta a empresa
        Function ConsultarEmpresa() As DsEmpresa.tblempresaDataTable



        'Guarda un objeto <c>Empresa</c>
        'Recibe el objeto <c>Empresa</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer

        'Actualizar metodo de evaluacion
        Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer)


        'Cargar consulta metodo de evaluacion
        Function CargarEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa


        ''' <summary>
        ''' Returns only the typed tblempresa DataTable, not a DsEmpresa, as ConsultarEmpresa and
        ''' ObtenerEmpresaPorCodigo also do.
        ''' </summary>
        Function ObtenerEmpresaPorNombre(ByVal nombre As String) As DsEmpresa.tblempresaDataTable

        Function ContarEmpresaEnAreaOrganizacional(ByVal idEmpresa As Integer) As Integer

        Function ContarEmpresaEnEstudio(ByVal idEmpresa As Integer) As Integer

        ''' <summary>
        ''' Deletes through the caller's IDataBase. None of the Contar members take one.
        ''' </summary>
        Sub EliminarEmpresa(ByVal IdEmpresa As Integer, ByVal db As IDataBase)

        Function ObtenerEmpresaPorCodigo(ByVal codigo As String) As DsEmpresa.tblempresaDataTable

        ''' <summary>
        ''' Returns DsEmpresa keyed by idEmpresa. ObtenerNombreMetodoPorIdEstudio reaches the same
        ''' result type from idEstudio.
        ''' </summary>
        Function ObtenerNombreMetodoPorIdEmpresa(ByVal idEmpresa As Integer) As DsEmpresa

        Function ObtenerNombreMetodoPorIdEstudio(ByVal idEstudio As Integer) As DsEmpresa


        Function ConsultarEmpresaE1() As DsEmpresa

        Function LicenciaAdquirida() As System.Data.DataSet
        Function EmpresaRelacionada(ByVal idUsuario As Object) As DataSet
        Function EmpresaEjemplo(ByVal idEmpresa As Integer) As String
    End Interface
End Namespace
