<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CaracteristicaSeleccionada" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCobit" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CaracteristicaSeleccionada, ComAlvozoReportes" />
</asp:Content>
