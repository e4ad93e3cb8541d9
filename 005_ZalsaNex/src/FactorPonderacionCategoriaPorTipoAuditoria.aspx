<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.FactorPonderacionCategoriaPorTipoAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdModeloRiesgo" runat="server" />
<asp:Label ID="lblidFactorRiesgoAsigna" runat="server" />
<asp:Label ID="lblIdTipoAuditoria" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:MultiView ID="mvAsignaImpacto" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaFactores" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblidFactorR" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblFactorRiesgoElegido" runat="server" Text="Factor riesgo elegido" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdCategoria" runat="server" /><asp:TextBox ID="txtimpacto" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
