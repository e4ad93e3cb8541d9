<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstadisticasEstadoRecomendacionesPruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<telerik:ReportViewer ID="rvHallazgos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EstadisticasEstadoRecomendacionesPruebas, ComAlvozoReportes" />
</asp:Content>
