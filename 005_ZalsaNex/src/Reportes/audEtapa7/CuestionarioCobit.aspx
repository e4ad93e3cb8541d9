<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CuestionarioCobit" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCuestionario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaChequeoCriterio, ComAlvozoReportes" />
</asp:Content>
