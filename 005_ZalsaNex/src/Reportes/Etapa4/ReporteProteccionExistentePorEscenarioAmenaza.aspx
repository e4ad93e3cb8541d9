<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteProteccionExistentePorEscenarioAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteProteccionExistentePorEscenarioAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="El estudio aún no tiene amenazas con la protección evaluada." Visible="false" />
</asp:Content>
