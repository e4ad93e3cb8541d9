<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.Contrasena" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblDatos" runat="server" Text="Datos" />
<asp:Login ID="lgnLogin" runat="server" DisplayRememberMe="false">
<LayoutTemplate>
<table id="idDatosUsuario" runat="server">
<tr><td><asp:Label ID="lblUsuario" runat="server" AssociatedControlID="UserName" Text="<%$ Resources:Idioma, Usuario %>" /></td>
<td><asp:TextBox ID="UserName" runat="server" /><asp:RequiredFieldValidator ID="rfvUserName" runat="server" ControlToValidate="UserName" ErrorMessage="*" ValidationGroup="lgnLogin" /></td></tr>
<tr><td><asp:Label ID="lblPassword" runat="server" AssociatedControlID="Password" Text="<%$ Resources:Idioma, Contrasena %>" /></td>
<td><asp:TextBox ID="Password" runat="server" TextMode="Password" /><asp:RequiredFieldValidator ID="rfvPassword" runat="server" ControlToValidate="Password" ErrorMessage="*" ValidationGroup="lgnLogin" /></td></tr>
<tr id="trNuevoPassword1" runat="server"><td><asp:Label ID="lblNuevoPassword1" runat="server" AssociatedControlID="txtNuevoPassword1" Text="<%$ Resources:Idioma, NuevaContrasena %>" /></td>
<td><asp:TextBox ID="txtNuevoPassword1" runat="server" TextMode="Password" /></td></tr>
<tr id="trNuevoPassword2" runat="server"><td colspan="2"><asp:Label ID="lblNuevoPassword2" runat="server" Text="<%$ Resources:Idioma, ContrasenaConNumero %>" /></td></tr>
<tr><td colspan="2"><asp:Button ID="LoginButton" runat="server" CommandName="Login" Text="<%$ Resources:Idioma, Ingresar %>" ValidationGroup="lgnLogin" /></td></tr>
<tr><td colspan="2">
<asp:Label ID="lblError" runat="server" CssClass="Error" Text="<%$ Resources:Idioma, errLogin %>" />
<asp:Label ID="lblErrorActivo" runat="server" CssClass="Error" Text="<%$ Resources:Idioma, errUsuarioInactivo %>" />
<asp:Label ID="lblErrorNumero" runat="server" CssClass="Error" Text="<%$ Resources:Idioma, errContrasenaSinNumero %>" />
<asp:Label ID="lblErrorCambioPassword" runat="server" CssClass="Error" Text="<%$ Resources:Idioma, errCambioContrasena %>" />
</td></tr>
</table>
</LayoutTemplate>
</asp:Login>
</asp:Content>
