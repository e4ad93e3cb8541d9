<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PriorizacionExterna" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" />
<asp:Label ID="lblIdModeloRiesgo" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblempresaporauditarse" runat="server" Text="Empresaporauditarse" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Tab" Value="0" /><asp:MenuItem Text="Tab" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:GridView ID="gvFactores" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvFactoresNivSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosCuestionarioNivSeg, ComAlvozoReportes" />
<asp:Button ID="btnreporte" runat="server" Text="Reporte" />
</asp:View>
<asp:View ID="Tab2" runat="server">
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblFactorRiesgo" runat="server" Text="Factor riesgo" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvResultadosFactoresPorExpoRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaFactoresSegunExpoRiesgo, ComAlvozoReportes" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporteExpoRiesgo" runat="server" Text="Reporte expo riesgo" />
</asp:View>
</asp:MultiView>
</asp:Content>
