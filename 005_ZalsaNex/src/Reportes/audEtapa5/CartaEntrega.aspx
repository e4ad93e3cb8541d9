<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CartaEntrega" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdSitioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<asp:Label ID="lblIdFechaCorte" runat="server" Visible="false" />
<telerik:ReportViewer ID="rvCartaEntrega" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CartaEntrega, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" Text="No hay carta de entrega redactada" />
</asp:Content>
