<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.VerPriorizacionInterna" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Matriz del plan anual" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal">
<Items>
<asp:MenuItem Text="Matriz" Value="0" />
<asp:MenuItem Text="Trabajos" Value="1" />
<asp:MenuItem Text="Categorías" Value="2" />
<asp:MenuItem Text="Por trabajo" Value="3" />
<asp:MenuItem Text="Por categoría" Value="4" />
</Items>
</asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblTrabajoAuditoia" runat="server" Text="<%$ Resources:Idioma, lblTrabajoAuditoria %>" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2" Text="Matriz del plan anual por trabajo" />
<asp:ListItem Value="3" Text="Matriz del plan anual por categoría" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="tab2" runat="server">
<asp:Label ID="lblPanoramaUno1" runat="server" Text="Priorización de los trabajos" />
<asp:GridView ID="gvListaTrabajos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="nombretrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="total" HeaderText="Total" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" DataFormatString="{0:0.##}" />
</Columns>
</asp:GridView>
<asp:Label ID="lblGrafica1" runat="server" Text="Gráfica" />
<telerik:ReportViewer ID="rvFactoresNivSegMPA" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporTrabajo, ComAlvozoReportes" />
</asp:View>
<asp:View ID="tab3" runat="server">
<asp:Label ID="lblPanoramaUno2" runat="server" Text="Priorización de las categorías" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="<%$ Resources:Idioma, lblCategoria %>" />
<asp:BoundField DataField="total" HeaderText="Total" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" DataFormatString="{0:0.##}" />
</Columns>
</asp:GridView>
<asp:Label ID="Label2" runat="server" Text="Gráfica" />
<telerik:ReportViewer ID="rvFactoresNivSegCategoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporCategoria, ComAlvozoReportes" />
</asp:View>
<asp:View ID="Tab4" runat="server">
<asp:Label ID="lblPanoramaUno3" runat="server" Text="Categorías de un trabajo" />
<asp:Label ID="lblSeleccionUnTrabajo" runat="server" Text="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:DropDownList ID="drpTrabajosAuditoria" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCategoriasEspecifico" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="Ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="<%$ Resources:Idioma, lblCategoria %>" />
<asp:BoundField DataField="impacto" HeaderText="Impacto" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" DataFormatString="{0:0.##}" />
</Columns>
</asp:GridView>
<asp:Label ID="Label1" runat="server" Text="Gráfica" />
<telerik:ReportViewer ID="rvGraficaTrabajosEspecificos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico, ComAlvozoReportes" />
<asp:Button ID="btnReportePerfilTrabajo" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="Tab5" runat="server">
<asp:Label ID="lblPanoramaUno4" runat="server" Text="Trabajos de una categoría" />
<asp:Label ID="lblSeleccionUnaCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:DropDownList ID="drpCategoriaRiesgoEspecifico" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvListaTrabajosEspecifico" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="nombretrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="total" HeaderText="Total" />
</Columns>
</asp:GridView>
<asp:Label ID="lblTituloGrafica" runat="server" Text="Gráfica" />
<telerik:ReportViewer ID="rvGraficaCategoriasEspecificos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico, ComAlvozoReportes" />
<asp:Button ID="btnReportePerfilCategoria" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
