<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarParametrosControles" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEditarParametrosGenerales" runat="server" Text="Editar parametros generales" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:GridView ID="gvClase" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdClase" runat="server" /><asp:TextBox ID="txtValorClase" runat="server" /><asp:Label ID="lblIdEfectividadControl" runat="server" /><asp:TextBox ID="txtTextoEfectividad" runat="server" /><asp:TextBox ID="txtValorEfectividad" runat="server" /><asp:Label ID="lblIdDescripcion" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvEfectividad" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdClase" runat="server" /><asp:TextBox ID="txtValorClase" runat="server" /><asp:Label ID="lblIdEfectividadControl" runat="server" /><asp:TextBox ID="txtTextoEfectividad" runat="server" /><asp:TextBox ID="txtValorEfectividad" runat="server" /><asp:Label ID="lblIdDescripcion" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
