<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeSeguimientoPruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblNivel" runat="server" Visible="false" />
<asp:Label ID="lblIdSitioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<telerik:ReportViewer ID="rvInformeSeguimientoPruebas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeSeguimientoPruebas, ComAlvozoReportes" />
</asp:Content>
