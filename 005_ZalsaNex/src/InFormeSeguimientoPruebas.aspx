<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeSeguimientoPruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblNivel" runat="server" Text="Nivel" />
<asp:Label ID="lblIdSitioSeleccionado" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<telerik:ReportViewer ID="rvInformeSeguimientoPruebas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeSeguimientoPruebas, ComAlvozoReportes" />
</asp:Content>
