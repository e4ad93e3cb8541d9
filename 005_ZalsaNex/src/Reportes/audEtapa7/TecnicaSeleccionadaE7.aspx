<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TecnicaSeleccionadaE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvTecnicaSeleccionada" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TecnicaSeleccionadaE7, ComAlvozoReportes" />
</asp:Content>
