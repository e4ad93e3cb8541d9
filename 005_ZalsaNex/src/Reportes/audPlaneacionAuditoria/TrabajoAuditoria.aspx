<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TrabajoAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTituloIngresarTA" runat="server" Text="Titulo ingresar TA" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TrabajoAuditoria, ComAlvozoReportes" />
</asp:Content>
