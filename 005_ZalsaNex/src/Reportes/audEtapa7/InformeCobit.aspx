<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InformeCobit" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInforme" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InformeCobit, ComAlvozoReportes" />
</asp:Content>
