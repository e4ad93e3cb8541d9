<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.GenerarPlan" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblTituloMenorGenerarPlan" runat="server" Text="Titulo menor generar plan" />
<asp:Label ID="lblNoEmpresa" runat="server" Text="No empresa" />
<asp:GridView ID="gvTrabajos" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Panel ID="PanelContGrafica" runat="server" />
<telerik:ReportViewer ID="rvNivelesSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaGanttEmpresa, ComAlvozoReportes" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
