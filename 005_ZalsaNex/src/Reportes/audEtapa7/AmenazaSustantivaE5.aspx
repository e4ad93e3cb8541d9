<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AmenazaSustantivaE5" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAmenazaE5" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AmenazaSeleccionadaE5, ComAlvozoReportes" />
</asp:Content>
