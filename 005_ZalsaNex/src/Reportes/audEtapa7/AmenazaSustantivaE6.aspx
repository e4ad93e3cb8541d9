<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AmenazaSustantivaE6" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAmenazaE6" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AmenazaSeleccionadaE6, ComAlvozoReportes" />
</asp:Content>
