<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audRegistro" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblListadoUsuarios" runat="server" Text="Listado usuarios" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<table id="tblDatosUsuario" runat="server">
<tr><td>
<asp:Label ID="lblEmailCliente" runat="server" Text="Email cliente" />
<asp:TextBox ID="txtEmailCliente" runat="server" />
<asp:RequiredFieldValidator ID="rfvEmail" runat="server" ControlToValidate="txtEmailCliente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionLogin" runat="server" Text="Validacion login" />
<asp:RegularExpressionValidator ID="revEmail" runat="server" ControlToValidate="txtEmailCliente" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre" />
<asp:TextBox ID="txtNombreUsuario" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreUsuario" runat="server" ControlToValidate="txtNombreUsuario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombreUsuario" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombreUsuario %>" />
<asp:Label ID="lblApellido" runat="server" Text="<%$ Resources:Idioma, lblApellido %>" />
<asp:TextBox ID="txtApellidoUsuario" runat="server" />
<asp:RequiredFieldValidator ID="rfvApellidoUsuario" runat="server" ControlToValidate="txtApellidoUsuario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionApellidoUsuario" runat="server" Text="<%$ Resources:Idioma, lblValidacionApellidoUsuario %>" />
<asp:Label ID="lblCedula" runat="server" Text="Cedula" />
<asp:TextBox ID="txtCedula" runat="server" />
</td></tr>
<tr id="tr1" runat="server"><td>
<asp:Label ID="lblEmpresaDondeTrabaja" runat="server" Text="Empresa donde trabaja" />
<asp:TextBox ID="txtEmpresaTrabaja" runat="server" />
<asp:RequiredFieldValidator ID="rfvEmpresaTrabaja" runat="server" ControlToValidate="txtEmpresaTrabaja" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEmpresaTrabajaobligatorio" runat="server" Text="Empresa trabajaobligatorio" />
<asp:Label ID="lblActividadEmpresa" runat="server" Text="Actividad empresa" />
<asp:TextBox ID="txtActividadEmpresa" runat="server" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:TextBox ID="txtCargo" runat="server" />
<asp:RequiredFieldValidator ID="rvCargo" runat="server" ControlToValidate="txtCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoObligatorio" runat="server" Text="Cargo obligatorio" />
<asp:Label ID="lblCidudad" runat="server" Text="Cidudad" />
<asp:TextBox ID="txtCiudad" runat="server" />
<asp:RequiredFieldValidator ID="rvCiudad" runat="server" ControlToValidate="txtCiudad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCiudadObligatorio" runat="server" Text="Ciudad obligatorio" />
</td></tr>
<tr id="trArea" runat="server"><td>
<asp:Label ID="lblDireccion" runat="server" Text="Direccion" />
<asp:TextBox ID="txtDireccion" runat="server" />
<asp:RequiredFieldValidator ID="rvDireccion" runat="server" ControlToValidate="txtDireccion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDireccionObligatoria" runat="server" Text="<%$ Resources:Idioma, lblDireccionObligatoria %>" />
</td></tr>
<tr id="trOficina" runat="server"><td>
<asp:Label ID="lblPais" runat="server" Text="<%$ Resources:Idioma, lblPais %>" />
<asp:TextBox ID="txtPais" runat="server" />
<asp:RequiredFieldValidator ID="rvPais" runat="server" ControlToValidate="txtPais" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPaisObligatorio" runat="server" Text="<%$ Resources:Idioma, lblPaisObligatorio %>" />
<asp:Label ID="lblTelefono" runat="server" Text="<%$ Resources:Idioma, lblTelefono %>" />
<asp:TextBox ID="txtTelefono" runat="server" />
<asp:RequiredFieldValidator ID="rvTelefono" runat="server" ControlToValidate="txtTelefono" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTelefonoObligatorio" runat="server" Text="<%$ Resources:Idioma, lblTelefonoObligatorio %>" />
<asp:Label ID="lblComollego" runat="server" Text="Comollego" />
<asp:TextBox ID="txtTelefono0" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:TextBox ID="txtNombreAplicacion" runat="server" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
</td></tr>
</table>
</asp:Content>
