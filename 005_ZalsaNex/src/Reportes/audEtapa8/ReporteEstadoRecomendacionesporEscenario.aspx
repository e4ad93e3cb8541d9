<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEstadoRecomendacionesporEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<telerik:ReportViewer ID="rvHallazgos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EstadoRecomendacionesPorEscenario, ComAlvozoReportes" />
</asp:Content>
