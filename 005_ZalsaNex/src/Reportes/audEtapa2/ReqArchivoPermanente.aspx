<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReqArchivoPermanente" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReqArchivoPermanente" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReqArchivoPermanente, ComAlvozoReportes" />
</asp:Content>
