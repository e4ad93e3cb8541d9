<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasEscenarioDependencia" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasEscenarioDependencia" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasEscenarioDependencia, ComAlvozoReportes" />
</asp:Content>
