<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeCumplimientoporSitioAmenazaDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdSitioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<telerik:ReportViewer ID="rvInformeControlInternoDetallado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeCumplimientoporSitioAmenazaDetallado, ComAlvozoReportes" />
</asp:Content>
