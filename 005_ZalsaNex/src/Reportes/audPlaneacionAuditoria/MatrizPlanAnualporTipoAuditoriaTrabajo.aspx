<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MatrizPlanAnualporTipoAuditoriaTrabajo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMatrizPlanAnualporTipoAuditoriaTrabajo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MatizPlanAnualporTipoAuditoriaTrabajo, ComAlvozoReportes" />
</asp:Content>
