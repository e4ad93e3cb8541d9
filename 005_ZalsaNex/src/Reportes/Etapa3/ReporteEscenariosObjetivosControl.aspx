<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEscenariosObjetivosControl" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteEscenariosObjetivosControl" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteEscenariosObjetivosControl, ComAlvozoReportes" />
</asp:Content>
