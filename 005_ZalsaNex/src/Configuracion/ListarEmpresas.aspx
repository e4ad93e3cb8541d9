<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEmpresas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblListadoEmpresas" runat="server" Text="Listado empresas" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdUsuario" runat="server" />
<asp:Label ID="lblSeleccionEmpresa" runat="server" Text="<%$ Resources:Idioma, lblSeleccionEmpresa %>" />
<asp:GridView ID="gvEmpresa" runat="server" AutoGenerateColumns="true" DataKeyNames="idEmpresa">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
