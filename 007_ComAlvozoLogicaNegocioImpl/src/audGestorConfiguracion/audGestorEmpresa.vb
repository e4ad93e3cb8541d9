' Read-only access to company data. ConsultarEmpresa goes through IDaoEmpresa, while
' CargarEmpresa, CargarProceso and ObtenerMetodo go through the audit-side IaudDaoEmpresa. Each
' DAO is resolved from LocalizadorAccesoDatos per call and its result returned unchanged. No
' method opens a transaction, and getInstance supplies one lazily created shared instance.
Imports Com.Alvozo.AccesoDatos
Imports com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa

Namespace audGestorConfiguracion

    Public Class audGestorEmpresa

        Private Shared instance As audGestorEmpresa = Nothing

        Private Sub New()
        End Sub

        Public Shared Function getInstance() As audGestorEmpresa
            If IsNothing(instance) Then
                instance = New audGestorEmpresa
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Returns only the company table, not the whole DsEmpresa dataset.
        ''' </summary>
        Public Function ConsultarEmpresa() As DsEmpresa.TblEmpresaDataTable
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Return daoEmpresa.ConsultarEmpresa()
        End Function

        Public Function CargarEmpresa(ByVal idEmpresa As Integer) As DsEmpresa
            Dim audaoEmpresa As IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Return audaoEmpresa.CargarEmpresa(idEmpresa)
        End Function

        Public Function CargarProceso(ByVal idProceso As Integer) As DsTrabajosAuditoria
            Dim audaoEmpresa As IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Return audaoEmpresa.CargarProceso(idProceso)
        End Function

        ''' <summary>
        ''' Takes no filter; whatever evaluation methods the DAO returns are passed straight back.
        ''' </summary>
        Public Function ObtenerMetodo() As DsMetodoEvaluacion
            Dim audaoEmpresa As IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Return audaoEmpresa.ObtenerMetodo()
        End Function

    End Class
End Namespace
