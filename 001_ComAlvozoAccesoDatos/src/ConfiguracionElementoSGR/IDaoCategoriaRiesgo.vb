Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for risk categories as DsCategoriaRiesgo, scoped by category id, ModRiesgo id,
    ''' company, description or code. GuardarCategoriaRiesgo and EliminarCategoriaRiesgo take an
    ''' IDataBase; the two Actualizar members do not.
    ''' </summary>
    Public Interface IDaoCategoriaRiesgo

        Function GuardarCategoriaRiesgo(ByVal categoriaRiesgo As DsCategoriaRiesgo, ByVal db As IDataBase) As Integer
        Function ConsultarCategoriaRiesgoPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsCategoriaRiesgo
        Function ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        ''' <summary>
        ''' Matches the description within one ModRiesgo id and one company.
        ''' ConsultarCategoriaPoridEmpresaAnddescripcionCategoria below takes no ModRiesgo id.
        ''' </summary>
        Function ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(ByVal idModRiesgo As Integer, ByVal descripcionCategoria As String, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        Sub EliminarCategoriaRiesgo(ByVal id As Integer, ByVal db As IDataBase)
        Function ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(ByVal idEmpresa As Integer, ByVal descripcionCategoria As String) As DsCategoriaRiesgo
        Function ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(ByVal idCategoriaRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        ''' <summary>
        ''' Returns DsModRiesgo, not DsCategoriaRiesgo, for one company id.
        ''' </summary>
        Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo
        Function ConsultarCategoriaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsCategoriaRiesgo
        Sub ActualizarUsuarioParaEliminacionDeCategoria(ByVal id As Integer, ByVal idUsuario As Integer)
        ''' <summary>
        ''' Writes a Decimal balance for one category with no IDataBase, so it cannot join the
        ''' caller's transaction. As a Decimal the amount is held exactly rather than as a binary
        ''' fraction.
        ''' </summary>
        Sub ActualizarSaldoProvisionDeCategoria(ByVal idCategoriaRiesgo As Integer, ByVal saldoProvision As Decimal)

    End Interface
End Namespace
