<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CifraAmenazaSeleccionada" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCifraAmenazaSeleccionada" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CifraCriticaSeleccionada, ComAlvozoReportes" />
</asp:Content>
