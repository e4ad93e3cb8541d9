<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.GenerarPlan" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Generación del plan anual" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTituloMenorGenerarPlan" runat="server" Text="Trabajos programados" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:GridView ID="gvTrabajos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="nombreTrabajo" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="fechaInicio" HeaderText="Inicio" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="fechaFin" HeaderText="Fin" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="cantidadAuditores" HeaderText="Auditores" />
<asp:BoundField DataField="responsable" HeaderText="<%$ Resources:Idioma, lblResponsable %>" />
<asp:BoundField DataField="auditores" HeaderText="<%$ Resources:Idioma, lblAuditores %>" />
</Columns>
</asp:GridView>
<asp:Panel ID="PanelContGrafica" runat="server">
<telerik:ReportViewer ID="rvNivelesSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaGanttEmpresa, ComAlvozoReportes" />
</asp:Panel>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2" Text="Programa de trabajos de auditoría" />
<asp:ListItem Value="3" Text="Programa de trabajos de auditoría detallado" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
