<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DetalladoAuditoriaSitioAmenazaOb" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInformeAuditoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MatrizDinamica, ComAlvozoReportes" />
</asp:Content>
