<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ProgramacionTrabajosAuditoriaporEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblSector" runat="server" Text="<%$ Resources:Idioma, lblSector %>" />
<asp:DropDownList ID="drpSector" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNo" runat="server" Text="<%$ Resources:Idioma, lblNo %>" />
<asp:Panel ID="PanelReporte" runat="server" />
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa, ComAlvozoReportes" />
</asp:Content>
