<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.VerPriorizacionInterna" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Tab" Value="0" /><asp:MenuItem Text="Tab" Value="1" /><asp:MenuItem Text="Tab" Value="2" /><asp:MenuItem Text="Tab" Value="3" /><asp:MenuItem Text="Tab" Value="4" /></Items></asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblTrabajoAuditoia" runat="server" Text="Trabajo auditoia" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="tab2" runat="server">
<asp:Label ID="lblPanoramaUno1" runat="server" Text="Panorama uno" />
<asp:GridView ID="gvListaTrabajos" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="lblGrafica1" runat="server" Text="Grafica" />
<telerik:ReportViewer ID="rvFactoresNivSegMPA" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporTrabajo, ComAlvozoReportes" />
</asp:View>
<asp:View ID="tab3" runat="server">
<asp:Label ID="lblPanoramaUno2" runat="server" Text="Panorama uno" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="Label2" runat="server" Text="Label" />
<telerik:ReportViewer ID="rvFactoresNivSegCategoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporCategoria, ComAlvozoReportes" />
</asp:View>
<asp:View ID="Tab4" runat="server">
<asp:Label ID="lblPanoramaUno3" runat="server" Text="Panorama uno" />
<asp:Label ID="lblSeleccionUnTrabajo" runat="server" Text="Seleccion un trabajo" />
<asp:DropDownList ID="drpTrabajosAuditoria" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCategoriasEspecifico" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="Label1" runat="server" Text="Label" />
<telerik:ReportViewer ID="rvGraficaTrabajosEspecificos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico, ComAlvozoReportes" />
<asp:Button ID="btnReportePerfilTrabajo" runat="server" Text="Reporte perfil trabajo" />
</asp:View>
<asp:View ID="Tab5" runat="server">
<asp:Label ID="lblPanoramaUno4" runat="server" Text="Panorama uno" />
<asp:Label ID="lblSeleccionUnaCategoria" runat="server" Text="Seleccion una categoria" />
<asp:DropDownList ID="drpCategoriaRiesgoEspecifico" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvListaTrabajosEspecifico" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="lblTituloGrafica" runat="server" Text="Titulo grafica" />
<telerik:ReportViewer ID="rvGraficaCategoriasEspecificos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico, ComAlvozoReportes" />
<asp:Button ID="btnReportePerfilCategoria" runat="server" Text="Reporte perfil categoria" />
</asp:View>
</asp:MultiView>
</asp:Content>
