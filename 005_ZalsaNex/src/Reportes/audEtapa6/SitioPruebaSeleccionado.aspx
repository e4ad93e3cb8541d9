<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPruebaSeleccionado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSitioPruebaSeleccionado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioPruebaSeleccionado, ComAlvozoReportes" />
</asp:Content>
