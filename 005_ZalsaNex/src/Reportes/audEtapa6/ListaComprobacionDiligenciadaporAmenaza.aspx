<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaComprobacionDiligenciadaporAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaComprobacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CheckListDiligenciadoporAmenaza, ComAlvozoReportes" />
</asp:Content>
