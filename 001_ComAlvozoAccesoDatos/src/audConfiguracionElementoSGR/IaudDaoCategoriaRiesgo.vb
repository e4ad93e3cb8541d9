' Declares access to DsCategoriaRiesgo data read by category id, company, idModRiesgo, description
' or code, along with usage counts, a DsModRiesgo list for a company and single-field updates. A
' planning group works by company, fiscal year and planning module. Of the writes,
' GuardarCategoriaRiesgo and EliminarCategoriaRiesgo take the caller's IDataBase, while the field
' updates, the planning delete and InsertarCategoria do not.
Imports Com.Alvozo.LogicaNegocio
Namespace audConfiguracionElementoSGR
Public Interface IaudDaoCategoriaRiesgo
    Function GuardarCategoriaRiesgo(ByVal categoriaRiesgo As DsCategoriaRiesgo, ByVal db As IDataBase) As Int32
    Function ConsultarCategoriaRiesgoPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsCategoriaRiesgo
    Function ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    Function ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(ByVal idModRiesgo As Integer, ByVal descripcionCategoria As String, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    Sub EliminarCategoriaRiesgo(ByVal id As Integer, ByVal db As IDataBase)
    Function ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(ByVal idEmpresa As Integer, ByVal descripcionCategoria As String) As DsCategoriaRiesgo
    ''' <summary>
    ''' No As clause, so it returns Object rather than DsCategoriaRiesgo.
    ''' </summary>
    Function ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(ByVal idCategoriaRiesgo As Integer, ByVal idEmpresa As Integer)
    Function ContarCategoriaRiesgoEnEstudioCategoria(ByVal id As Integer) As Integer
    Function ContarCategoriaRiesgoEnRiesgoAmenaza(ByVal id As Integer) As Integer
    Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo
    Function ConsultarCategoriaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsCategoriaRiesgo
    ''' <summary>
    ''' Updates one category by id with no IDataBase; ActualizarSaldoProvisionDeCategoria does the
    ''' same with a Decimal amount.
    ''' </summary>
    Sub ActualizarUsuarioParaEliminacionDeCategoria(ByVal id As Integer, ByVal idUsuario As Integer)
    Sub ActualizarSaldoProvisionDeCategoria(ByVal idCategoriaRiesgo As Integer, ByVal saldoProvision As Decimal)

    ''' <summary>
    ''' Deletes by company, fiscal year and planning module; idCategoria is an optional String, so a
    ''' caller may pass a category id as text or leave it out.
    ''' </summary>
    Sub EliminarCategoriaRiesgoSeleccionada(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idModuloPlaneacion As Integer, Optional ByVal idCategoria As String = "")
    ''' <summary>
    ''' Inserts one typed row without an IDataBase and returns an Integer.
    ''' </summary>
    Function InsertarCategoria(ByVal Categoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow) As Integer
    ''' <summary>
    ''' Takes the same company, fiscal year and planning module keys as
    ''' EliminarCategoriaRiesgoSeleccionada, but without the optional category.
    ''' </summary>
    Function ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(ByVal idEmpresa As Integer, ByVal annofiscal As Integer, ByVal moduloplaneacion As Integer) As Com.Alvozo.LogicaNegocio.DsCategoriaRiesgo
End Interface
End Namespace
