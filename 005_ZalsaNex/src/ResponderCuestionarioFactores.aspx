<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResponderCuestionarioFactores" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" />
<asp:Label ID="lblIdPlanAnualAuditoria" runat="server" />
<asp:Label ID="lblIdFactorRiesgo" runat="server" />
<asp:Label ID="lblIdRespuestaFactor" runat="server" />
<asp:Label ID="lblUnicaRespuesta" runat="server" Text="Unica respuesta" />
<asp:Label ID="lblPonderacionFactor" runat="server" Text="Ponderacion factor" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:Label ID="lblProcesoAuditar" runat="server" Text="<%$ Resources:Idioma, lblProcesoAuditar %>" />
<table id="tblListaFactores" runat="server">
<tr><td>
<asp:Label ID="lblFactores" runat="server" Text="<%$ Resources:Idioma, lblFactores %>" />
<asp:GridView ID="gvListaFactores" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</td></tr>
</table>
<table id="tblRespuestas" runat="server">
<tr><td>
<asp:Label ID="lblFactor" runat="server" Text="<%$ Resources:Idioma, lblFactor %>" />
<asp:GridView ID="gvRespuestasFactor" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdFactorRiesgoEntidad" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnVolverDos" runat="server" Text="Volver dos" />
</td></tr>
</table>
</asp:Content>
