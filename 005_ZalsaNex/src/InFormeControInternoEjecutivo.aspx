<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeControInternoEjecutivo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInformeControlInternoEjecutivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeControInternoEjecutivo, ComAlvozoReportes" />
</asp:Content>
