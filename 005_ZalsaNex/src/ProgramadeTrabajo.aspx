<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ProgramadeTrabajo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvProgramadeTrabajo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ProgramadeTrabajo, ComAlvozoReportes" />
</asp:Content>
