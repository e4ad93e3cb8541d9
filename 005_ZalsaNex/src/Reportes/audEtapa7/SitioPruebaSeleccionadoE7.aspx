<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPruebaSeleccionadoE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSitioPruebaSeleccionado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7, ComAlvozoReportes" />
</asp:Content>
