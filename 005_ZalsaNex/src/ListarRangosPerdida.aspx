<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRangosPerdida" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdMetodo" runat="server" />
<asp:Label ID="lblIdTipoImpacto" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblListaRangoPerdida" runat="server" Text="Lista rango perdida" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblMetodo" runat="server" Text="Metodo" />
<asp:Label ID="lblNombreMetodo" runat="server" Text="Nombre metodo" />
<asp:Label ID="lblTipoImpacto" runat="server" Text="<%$ Resources:Idioma, lblTipoImpacto %>" />
<asp:Label ID="lblNombreTipoImpacto" runat="server" Text="Nombre tipo impacto" />
<asp:Label ID="lblMillon" runat="server" Text="Millon" />
<asp:Label ID="lblRangoPerdida" runat="server" Text="Rango perdida" />
<asp:GridView ID="gvListaRangoPerdida" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnConfigurar" runat="server" Text="Configurar" />
</asp:Content>
