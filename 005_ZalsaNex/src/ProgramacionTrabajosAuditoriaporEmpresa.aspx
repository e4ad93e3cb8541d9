<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ProgramacionTrabajosAuditoriaporEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Programación de los trabajos por entidad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblSector" runat="server" Text="<%$ Resources:Idioma, lblSector %>" />
<asp:DropDownList ID="drpSector" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNo" runat="server" Text="<%$ Resources:Idioma, NoInformacion %>" Visible="false" />
<asp:Panel ID="PanelReporte" runat="server" Visible="false">
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa, ComAlvozoReportes" />
</asp:Panel>
</asp:Content>
