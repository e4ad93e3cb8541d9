<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarUsuarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<table id="tblEmpresa" runat="server">
<tr><td>
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoUsuarios" runat="server" Text="Listado usuarios" />
<asp:Label ID="lblNoUsuario" runat="server" Visible="false" />
<asp:GridView ID="gvListaUsuario" runat="server" AutoGenerateColumns="false" DataKeyNames="idUsuario,idPerfil">
<Columns>
<asp:BoundField DataField="login" HeaderText="Login" />
<asp:BoundField DataField="nombreUsuario" HeaderText="Nombre" />
<asp:BoundField DataField="apellidoUsuario" HeaderText="<%$ Resources:Idioma, lblApellido %>" />
<asp:BoundField DataField="nombrePerfil" HeaderText="<%$ Resources:Idioma, lblPerfil %>" />
<asp:BoundField DataField="email" HeaderText="Email" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
<asp:LinkButton ID="lnkPerfil" runat="server" CommandName="PERFIL" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblPerfil %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarUsuario" runat="server" Text="Agregar usuario" />
</td></tr>
</table>
</asp:Content>
