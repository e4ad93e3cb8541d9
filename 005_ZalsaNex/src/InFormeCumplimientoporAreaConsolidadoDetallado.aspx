<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeCumplimientoporAreaConsolidadoDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInformeConsolidadoAreasDetallado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeCumplimientoporAreaConsolidadoDetallado, ComAlvozoReportes" />
</asp:Content>
