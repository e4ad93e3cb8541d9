' Shows the detailed audit-work report for one audited company under external planning. The menu
' and breadcrumb are built only on the first request; on every request the report gets the
' company, fiscal period and audited company from the query string, plus a sector found by loading
' the audited company and then its economic sector.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class programaTrabajosAuditoriasporEmpresadetalle
    Inherits BasePage

    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim encab As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

            Dim rutaOriginal As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            encab.CargarMenuPlaneacionAnualExternas("040201", 8, rutaOriginal, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
            encab.RutaPagina("0402010304", rutaOriginal)
        End If
        Dim rviewer As Com.Alvozo.Reportes.programaTrabajosAuditoriasDetalleExternas = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.programaTrabajosAuditoriasDetalleExternas)

        If Not IsNothing(Request.Item("IdEmpresa")) Then

            rviewer.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
            rviewer.IdEmpresaAuditada = CInt(Request.Item("idEmpresaAuditada"))
            Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
            ' The sector is not in the query string, so it is derived: the audited company's row
            ' gives idSector, and that sector's row gives the value set on the report; both
            ' lookups read Rows(0) and so need at least one row.
            Dim dataEmpresa As DataSet = daoEmpresa.CargarEmpresa(CInt(Request.Item("idEmpresaAuditada")))

            Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoSectorEconomico
            Dim datos As Com.Alvozo.LogicaNegocio.DsSectorEconomico = dao.CargarSectorEconomico(CInt(dataEmpresa.Tables(0).Rows(0).Item("idSector")))
            rviewer.IdSector = CInt(datos.Tables(0).Rows(0).Item("idSector"))

            idEmpresa = CInt(Request.Item("IdEmpresa"))

            rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))

            'Colocamos horizontal la hoja del reporte
            rviewer.PageSettings.Landscape = True
        End If
    End Sub

End Class
