<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaComprobacionDiligenciada" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaComprobacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CheckListDiligenciado, ComAlvozoReportes" />
</asp:Content>
