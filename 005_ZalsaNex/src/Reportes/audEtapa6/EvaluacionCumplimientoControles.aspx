<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluacionCumplimientoControles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvHallazgos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EvaluacionCumplimientoControles, ComAlvozoReportes" />
</asp:Content>
