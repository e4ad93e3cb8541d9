Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI.Page
Imports Com.Alvozo.LogicaNegocio
''' <summary>
''' Code-behind for a page that shows the delivery-letter report in rvCartaEntrega. Page_Load looks
''' up the report level (NivelInforme) for the request's id, uses it with the id's six-character
''' stage prefix to choose the breadcrumb on first load, and keeps the site, area and cut-off ids in
''' labels. On every request it then feeds those values into the report, and ExisteInfo uses
''' ValidarExisteInFormacion to hide the viewer behind lblNoInfo when the stored data is incomplete.
''' </summary>
Public Class CartaEntrega
    Inherits BasePage

    Dim idEmpresa As Integer
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio()
    Dim Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objCell = New audDaoCartaAuditoria()
        Dim dtsCell As DataSet
        ' The level lookup runs on postbacks too, because both the breadcrumb branches and
        ' report.NivelInforme read row 0 of its first table.
        dtsCell = objCell.ConsultarNivelCartaEntrega(Request.Item("id"))
        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' Query suffix carried by the menu and breadcrumb, e.g.
            ' ?idEmpresa=3&idEstudio=7&idUsuario=2; a missing key concatenates as an empty value.
            Dim continuar As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
            masterPage.CargarMenu("0404", 8, continuar, Request.Item("idEstudio"), Request.Item("IdEmpresa"))

            ' Only the six-character prefix of id is compared; for 040406 and 040407 the level SA,
            ' AS or AC picks the code, e.g. id 0404061234 with level AS gives 040406030401. Any
            ' other prefix or level sets no breadcrumb.
            If (Left(Request.Item("id"), 6)) = "040405" Then
                masterPage.RutaPagina("0404050501", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040406" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "SA" Then
                masterPage.RutaPagina("040406020501", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040406" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then
                masterPage.RutaPagina("040406030401", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040406" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "AC" Then
                masterPage.RutaPagina("0404060401", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040407" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "SA" Then
                masterPage.RutaPagina("040407020501", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040407" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then
                masterPage.RutaPagina("040407030401", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040407" AndAlso dtsCell.Tables(0).Rows(0).Item("NivelInforme") = "AC" Then
                masterPage.RutaPagina("0404070501", continuar)
            ElseIf (Left(Request.Item("id"), 6)) = "040408" Then
                masterPage.RutaPagina(Request.Item("id"), continuar)
            End If

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
            End If

            ' Missing ids default to 0; labels hold them because this block runs only on the first
            ' request while the report below reads them every time.
            If Not IsNothing(Request("idSitioSeleccionado")) Then
                lblIdSitioSeleccionado.Text = Request("idSitioSeleccionado")
            Else
                lblIdSitioSeleccionado.Text = 0

            End If

            If Not IsNothing(Request("idEstudioArea")) Then
                lblIdEstudioArea.Text = Request("idEstudioArea")
            Else
                lblIdEstudioArea.Text = 0

            End If
            If Not IsNothing(Request("idFechaCorte")) Then
                lblIdFechaCorte.Text = Request("idFechaCorte")
            Else
                lblIdFechaCorte.Text = 0

            End If
        End If
        Dim report As Com.Alvozo.Reportes.CartaEntrega = CType(Me.rvCartaEntrega.Report, Com.Alvozo.Reportes.CartaEntrega)
        ' Report inputs are set on each request, postbacks included, but only when IdEmpresa is in
        ' the query string.
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request.Item("idEstudio"), db)
            report.IdEmpresa = Request.Item("IdEmpresa")
            report.IdEstudio = Request.Item("idEstudio")
            ' First six characters of id, e.g. 040405 from 0404050501; a shorter id is used whole.
            report.IdEtapa = String.Format(Left(Request.Item("id"), 6))
            report.IdSitioSeleccionado = lblIdSitioSeleccionado.Text
            report.IdEstudioArea = lblIdEstudioArea.Text
            report.IdFechaCorte = lblIdFechaCorte.Text
            report.NivelInforme = dtsCell.Tables(0).Rows(0).Item("NivelInforme")
            idEmpresa = Request.Item("IdEmpresa")
        End If
        ' idEmpresa is 0 here when IdEmpresa is absent, since the page object starts fresh each
        ' request.
        ExisteInfo(idEmpresa, Request.Item("idEstudio"))
    End Sub

    ''' <summary>
    ''' Hides the viewer and shows lblNoInfo when validation fails; neither parameter is read, and
    ''' nothing here makes the viewer visible again.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim ExisteInfor As Boolean
        Dim report As Com.Alvozo.Reportes.CartaEntrega = CType(Me.rvCartaEntrega.Report, Com.Alvozo.Reportes.CartaEntrega)
        ExisteInfor = ValidarExisteInFormacion()

        If ExisteInfor = False Then
            lblNoInfo.Visible = True
            rvCartaEntrega.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' True only when the first row has EstadoInforme 1 with periodoRevisado set, or 2 with
    ''' ValidadorInforme set. No rows, a null state, a null required field or another state gives
    ''' False, the last by reaching End Function with Boolean's default.
    ''' </summary>
    Function ValidarExisteInFormacion() As Boolean
        Dim objCell = New audDaoCartaAuditoria()
        Dim dtsCell As DataSet
        dtsCell = objCell.ConsultarNivelCartaEntrega(Request.Item("id"))
        Dim Dtszona As DataSet
        ' Takes the stage prefix, company, study, site and area labels, the level and an empty
        ' last argument; the cut-off label is not passed.
        Dtszona = objCell.ConsultardatosGeneralCartaEntrega(Left(Request.Item("id"), 6), Request.Item("idEmpresa"), Request.Item("idEstudio"), lblIdSitioSeleccionado.Text, lblIdEstudioArea.Text, dtsCell.Tables(0).Rows(0).Item("NivelInforme"), "")
        If (Dtszona.Tables(0).Rows.Count > 0) Then

            If Dtszona.Tables(0).Rows(0).Item("EstadoInforme") Is System.DBNull.Value Then

                Return False
            ElseIf Dtszona.Tables(0).Rows(0).Item("EstadoInforme") IsNot DBNull.Value Then


                If (Dtszona.Tables(0).Rows(0).Item("EstadoInforme") = 1) Then


                    If (Dtszona.Tables(0).Rows(0).Item("periodoRevisado") IsNot System.DBNull.Value) Then

                        Return True
                    Else
                        Return False
                    End If
                ElseIf (Dtszona.Tables(0).Rows(0).Item("EstadoInforme") = 2) Then

                    If (Dtszona.Tables(0).Rows(0).Item("ValidadorInforme") IsNot System.DBNull.Value) Then

                        Return True
                    Else
                        Return False
                    End If
                End If

            End If
        ElseIf Dtszona.Tables(0).Rows.Count = 0 Then
            Return False
        End If

    End Function

End Class
