<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteCobit" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCobit" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CaracteristicaInformacion, ComAlvozoReportes" />
</asp:Content>
