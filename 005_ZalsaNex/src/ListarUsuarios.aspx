<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarUsuarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<table id="tblEmpresa" runat="server">
<tr><td>
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoUsuarios" runat="server" Text="Listado usuarios" />
<asp:Label ID="lblNoUsuario" runat="server" Text="No usuario" />
<asp:GridView ID="gvListaUsuario" runat="server" AutoGenerateColumns="true" DataKeyNames="idUsuario">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkPerfil" runat="server" Text="Perfil" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarUsuario" runat="server" Text="Agregar usuario" />
</td></tr>
</table>
</asp:Content>
