Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Risk categories of the company (CategoriaRiesgo). The same table and queries serve the
    ''' audit module, so each call goes to audDaoCategoriaRiesgo.
    ''' </summary>
    Public Class DaoCategoriaRiesgo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo

        ''' <summary>
        ''' One audDaoCategoriaRiesgo is created with each instance. Every method below passes its
        ''' arguments to it unchanged and in the same order, and returns its result as is.
        ''' </summary>
        Private ReadOnly dao As New audConfiguracionElementoSGR.audDaoCategoriaRiesgo

        ''' <summary>
        ''' The caller's db is passed through, so the save runs wherever that db runs, for example
        ''' inside the caller's transaction.
        ''' </summary>
        Public Function GuardarCategoriaRiesgo(ByVal categoriaRiesgo As DsCategoriaRiesgo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.GuardarCategoriaRiesgo
            Return dao.GuardarCategoriaRiesgo(categoriaRiesgo, db)
        End Function

        ''' <summary>
        ''' Lookup by category key only.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridCategoriaRiesgo
            Return dao.ConsultarCategoriaRiesgoPoridCategoriaRiesgo(idCategoriaRiesgo)
        End Function

        ''' <summary>
        ''' Forwards the risk model id and the company id, in that order.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa
            Return dao.ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(idModRiesgo, idEmpresa)
        End Function

        ''' <summary>
        ''' The parameter order is model, description, company, and the call keeps the same order.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(ByVal idModRiesgo As Integer, ByVal descripcionCategoria As String, ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa
            Return dao.ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(idModRiesgo, descripcionCategoria, idEmpresa)
        End Function

        ''' <summary>
        ''' Forwards the company id.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridEmpresa
            Return dao.ConsultarCategoriaRiesgoPoridEmpresa(idEmpresa)
        End Function

        ''' <summary>
        ''' The caller's db is passed through. The delete runs on it and is not closed here.
        ''' </summary>
        Public Sub EliminarCategoriaRiesgo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.EliminarCategoriaRiesgo
            dao.EliminarCategoriaRiesgo(id, db)
        End Sub

        ''' <summary>
        ''' Unlike the method at 221, this lookup is by company and description, with no model id.
        ''' </summary>
        Public Function ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(ByVal idEmpresa As Integer, ByVal descripcionCategoria As String) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaPoridEmpresaAnddescripcionCategoria
            Return dao.ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(idEmpresa, descripcionCategoria)
        End Function

        ''' <summary>
        ''' Lookup by category key together with company.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(ByVal idCategoriaRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa
            Return dao.ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(idCategoriaRiesgo, idEmpresa)
        End Function

        ''' <summary>
        ''' Returns a DsModRiesgo, not a DsCategoriaRiesgo, straight from the same delegate.
        ''' </summary>
        Public Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarModRiesgos
            Return dao.ConsultarModRiesgos(idEmpresa)
        End Function

        ''' <summary>
        ''' Lookup by company and code.
        ''' </summary>
        Public Function ConsultarCategoriaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsCategoriaRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ConsultarCategoriaPoridEmpresaAndCodigo
            Return dao.ConsultarCategoriaPoridEmpresaAndCodigo(idEmpresa, codigo)
        End Function

        ''' <summary>
        ''' No db is taken here, so whatever connection the delegate uses, it is not one supplied by
        ''' the caller.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeCategoria(ByVal id As Integer, ByVal idUsuario As Integer) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ActualizarUsuarioParaEliminacionDeCategoria
            dao.ActualizarUsuarioParaEliminacionDeCategoria(id, idUsuario)
        End Sub

        ''' <summary>
        ''' The balance is passed on as a Decimal, without rounding or conversion.
        ''' </summary>
        Public Sub ActualizarSaldoProvisionDeCategoria(ByVal idCategoriaRiesgo As Integer, ByVal saldoProvision As Decimal) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCategoriaRiesgo.ActualizarSaldoProvisionDeCategoria
            dao.ActualizarSaldoProvisionDeCategoria(idCategoriaRiesgo, saldoProvision)
        End Sub

    End Class
End Namespace
