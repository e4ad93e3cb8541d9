<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarProbabilidadImpacto" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblidProbabilidad" runat="server" />
<asp:Label ID="lblidprobabilidadEmpresa" runat="server" />
<asp:Label ID="lblidImpacto" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEditarParametrosGenerales" runat="server" Text="Editar parametros generales" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblProbabilidad" runat="server" Text="<%$ Resources:Idioma, lblProbabilidad %>" />
<asp:GridView ID="gvProbabilidad" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdProbabilidadEmpresa" runat="server" /><asp:Label ID="lblIdDescripcion" runat="server" /><asp:TextBox ID="txtTextoProbabilidad" runat="server" /><asp:Label ID="lblIdImpactoEmpresa" runat="server" /><asp:TextBox ID="txtTextoImpacto" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:GridView ID="gvImpacto" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdProbabilidadEmpresa" runat="server" /><asp:Label ID="lblIdDescripcion" runat="server" /><asp:TextBox ID="txtTextoProbabilidad" runat="server" /><asp:Label ID="lblIdImpactoEmpresa" runat="server" /><asp:TextBox ID="txtTextoImpacto" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
