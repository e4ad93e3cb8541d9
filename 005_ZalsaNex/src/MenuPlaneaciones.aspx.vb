Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Alvozo.Controles.Web.App_Code
Imports Alvozo.Controles.Web

Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports System.Data
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class MenuPlaneaciones
    Inherits BasePage
    ''' <summary>
    ''' Lets the user pick a fiscal year for a company and enables the master page menu only once a
    ''' year is chosen. Every load rebuilds the menu query string from request values and the
    ''' selected year, then loads the master menu and page path. On first load it fills the company
    ''' name and the fiscal-year drop-down from the company id in the request, which a label keeps
    ''' across postbacks and which is read into this field. Each load then checks the user's
    ''' profile, which can redirect or hide the maintenance button, and recomputes and stores the
    ''' status of every fiscal year from its jobs.
    ''' </summary>
    Private idEmpresa As Integer

#Region "Eventos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The label holds the company id set on first load, so postbacks recover it here, with the
        ' label text converted implicitly to Integer.
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        ' Enabling the menu follows the drop-down selection, the same rule
        ' drpAnnoFiscal_TextChanged applies when the selection changes.
        If Not drpAnnoFiscal.SelectedValue = "" Then
            CType(Master.FindControl("mnMenu"), Menu).Enabled = True
        Else
            CType(Master.FindControl("mnMenu"), Menu).Enabled = False
        End If

        '' Cargamos los parámetros del menú
        Dim cadenaParametros As String
        ' With no year selected PeriodoFiscal is sent as "0", e.g.
        ' "?idEmpresa=5&PeriodoFiscal=0&idUsuario=9".
        If drpAnnoFiscal.SelectedValue = "" Then
            cadenaParametros = "?idEmpresa=" & Request.Item("IdEmpresa") & "&PeriodoFiscal=" & "0" & "&idUsuario=" & Request.Item("idUsuario")
        Else
            cadenaParametros = "?idEmpresa=" & Request.Item("IdEmpresa") & "&PeriodoFiscal=" & drpAnnoFiscal.SelectedValue & "&idUsuario=" & Request.Item("idUsuario")
        End If
        Dim mstPgs As EncabezadoAudap = CType(Page.Master, EncabezadoAudap)
        ' The period and company passed here come from the request, not from the drop-down.
        mstPgs.CargarMenu("0402", 0, cadenaParametros, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
        mstPgs.RutaPagina("0402", cadenaParametros)

        If Not IsPostBack Then
            ' On first load the drop-down is still unbound, so the menu stays disabled until a
            ' year is picked.
            CType(Master.FindControl("mnMenu"), Menu).Enabled = False
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
                lblIdEmpresa.Text = idEmpresa

                CargarNombreEmpresa(idEmpresa)
                LlenarperiodoAnnoFiscal(0)


            End If
        End If
        ' Both checks run on every request, postbacks included.
        ValidarPermisosSoloLectura()
        ActualizarEstadoAnnoFiscal()
    End Sub
#End Region
#Region "Metodos"

    Public Sub ValidarPermisosSoloLectura()
        '' Validamos si tiene permisos de solo lectura (en caso de que tenga Perfil Consulta)
        Dim DaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim dsPermisosUsuario As DataSet
        dsPermisosUsuario = DaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)


        Dim daoEstPla As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsEstadosPlanInterno As DataSet

        'estados del plan anual 

        dsEstadosPlanInterno = daoEstPla.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' A user with no profile row for this company goes to the no-permissions page;
        ' Response.Redirect ends the request there, so the row read below is not reached.
        If dsPermisosUsuario.Tables(0).Rows.Count = 0 Then
            'Si no tiene permisos enviar a la pagina sin permisos
            Response.Redirect("~/Public/SinPermisos.aspx")

        End If

        ' Only the first profile row is checked; Consultant and team-leader profiles lose the
        ' fiscal-year maintenance button.
        If (dsPermisosUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor _
        Or dsPermisosUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Then

            btnMantenimientoAnnoFiscal.Visible = False
        End If

    End Sub

    Private Sub ActualizarEstadoAnnoFiscal()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Establece el estado del aii cuando todos sus trabajos se encuentran @
        '' Terminados(Ok!)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim cont As Integer
        ''de cada aii se consultan los trabajos y se verifica su estado '
        Dim daoPI As New audDaoAnnoFiscal
        Dim dsPI As DataSet = daoPI.ConsultarAnnofiscal(0)
        cont = 0
        ' For each year: no jobs stores "PI", any unfinished job stores "EE", all finished stores
        ' "T". E.g. three jobs with one Terminado False gives cont 1, so "EE".
        For Each drPI As DataRow In dsPI.Tables(0).Rows
            'se verifican los trabajos '

            Dim dsTrabajos = daoPI.ConsultarEstadoTrabajosAnnofiscal(drPI("AnnoFiscal"), Request("idEmpresa"))
            If dsTrabajos.Tables(0).Rows.Count = 0 Then
                daoPI.ActualizarEstadoAnnoFiscal(drPI("AnnoFiscal"), "PI")


            ElseIf dsTrabajos.Tables(0).Rows.Count > 0 Then


                For Each drT As DataRow In dsTrabajos.Tables(0).Rows
                    If drT("Terminado") = False Then
                        cont += 1

                    End If
                Next


                If cont > 0 Then

                    daoPI.ActualizarEstadoAnnoFiscal(drPI("AnnoFiscal"), "EE")
                ElseIf cont = 0 Then
                    daoPI.ActualizarEstadoAnnoFiscal(drPI("AnnoFiscal"), "T")
                End If


            End If
            ' Reset so one year's unfinished count does not carry into the next year.
            cont = 0


        Next
    End Sub

    Private Sub LlenarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        'LLENA EL DROP DE AÑOFISCAL'
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPI As New audDaoPlanAnualAuditoria()
        Dim dr As DataSet
        ' Years are bound with the year as both text and value, so SelectedValue is the year
        ' itself.
        dr = daoPI.ConsultarAnnoFiscal(annoFiscal)
        drpAnnoFiscal.DataSource = dr.Tables(0)
        drpAnnoFiscal.DataTextField = "AnnoFiscal"
        drpAnnoFiscal.DataValueField = "AnnoFiscal"
        drpAnnoFiscal.DataBind()
        adicionaVacioADropDownSeleccione(drpAnnoFiscal)
    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        ' If the company is not found, both the name and its caption label are hidden.
        If ds.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = ds.TblEmpresa.Item(0).nombreEmpresa

        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu state in step with the selection on postback, matching the check in
    ''' Page_Load.
    ''' </summary>
    Protected Sub drpAnnoFiscal_TextChanged(sender As Object, e As EventArgs) Handles drpAnnoFiscal.TextChanged
        If Not drpAnnoFiscal.SelectedValue = "" Then
            CType(Master.FindControl("mnMenu"), Menu).Enabled = True
        Else
            CType(Master.FindControl("mnMenu"), Menu).Enabled = False
        End If
    End Sub

#End Region


    Protected Sub btnMantenimientoAnnoFiscal_Click(sender As Object, e As EventArgs) Handles btnMantenimientoAnnoFiscal.Click

        ' Passes only the company and user ids to the list page; the selected year is not carried
        ' along.
        Response.Redirect("ListarAnnoFiscales.aspx?idEmpresa=" & Request("idempresa") & "&idUsuario=" & Request("idUsuario"))

    End Sub
End Class
