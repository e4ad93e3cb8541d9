<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MemorandoPlaneacionE1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMemorandoPlaneacionE1" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MemorandoPlaneacionE1, ComAlvozoReportes" />
</asp:Content>
