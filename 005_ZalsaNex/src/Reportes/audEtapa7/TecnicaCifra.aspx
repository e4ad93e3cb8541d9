<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TecnicaCifra" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvTecnicaCifra" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TecnicaCifra, ComAlvozoReportes" />
</asp:Content>
