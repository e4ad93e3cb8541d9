<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarUsuario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdUsuario" runat="server" Visible="false" />
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<table id="tblEmpresa" runat="server">
<tr><td>
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblEditarUsuario" runat="server" Text="Editar usuario" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
</td></tr>
</table>
<table id="tblDatosUsuario" runat="server">
<tr><td>
<asp:Label ID="lblLogin" runat="server" Text="Login" />
<asp:TextBox ID="txtLogin" runat="server" MaxLength="20" />
<asp:RequiredFieldValidator ID="rfvLogin" runat="server" ControlToValidate="txtLogin" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionLogin" runat="server" Text="Validacion login" />
<asp:CustomValidator ID="cvLogin" runat="server" ControlToValidate="txtLogin" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre" />
<asp:TextBox ID="txtNombreUsuario" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreUsuario" runat="server" ControlToValidate="txtNombreUsuario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombreUsuario" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombreUsuario %>" />
<asp:CustomValidator ID="cvNombreUsuario" runat="server" ControlToValidate="txtNombreUsuario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblApellido" runat="server" Text="<%$ Resources:Idioma, lblApellido %>" />
<asp:TextBox ID="txtApellidoUsuario" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvApellidoUsuario" runat="server" ControlToValidate="txtApellidoUsuario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionApellidoUsuario" runat="server" Text="<%$ Resources:Idioma, lblValidacionApellidoUsuario %>" />
<asp:CustomValidator ID="cvApellidoUsuario" runat="server" ControlToValidate="txtApellidoUsuario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCedula" runat="server" Text="Cedula" />
<asp:TextBox ID="txtCedula" runat="server" />
<asp:RequiredFieldValidator ID="rfvCedula" runat="server" ControlToValidate="txtCedula" ErrorMessage="*" Display="Dynamic" />
</td></tr>
<tr id="trCambiarPassword" runat="server"><td>
<asp:Label ID="Label1" runat="server" Text="Contraseña" />
<asp:Button ID="btnCambiarPassword" runat="server" Text="Cambiar password" CausesValidation="false" />
</td></tr>
<tr id="trPassword" runat="server"><td>
<asp:Label ID="lblPassword" runat="server" Text="<%$ Resources:Idioma, lblPassword %>" />
<asp:TextBox ID="txtPassword" runat="server" TextMode="Password" />
<asp:RequiredFieldValidator ID="rfvPassword" runat="server" ControlToValidate="txtPassword" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionPassword" runat="server" Text="Validacion password" />
</td></tr>
<tr id="trRepitaPassword" runat="server"><td>
<asp:Label ID="lblRepitaPassword" runat="server" Text="Repita password" />
<input type="hidden" id="txtHPassword" runat="server" />
<asp:TextBox ID="txtRepitaPassword" runat="server" TextMode="Password" />
<asp:RequiredFieldValidator ID="rfvRepitaPassword" runat="server" ControlToValidate="txtRepitaPassword" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionRepitaPassword" runat="server" Text="Validacion repita password" />
<asp:CompareValidator ID="cvPassword" runat="server" ControlToValidate="txtPassword" ErrorMessage="*" Display="Dynamic" ControlToCompare="txtRepitaPassword" />
</td></tr>
<tr id="tr1" runat="server"><td>
<asp:Label ID="Label2" runat="server" Text="Días de vigencia de la contraseña" />
<asp:DropDownList ID="drpDiasVencimiento" runat="server">
<asp:ListItem Value="30" Text="30" />
<asp:ListItem Value="60" Text="60" />
<asp:ListItem Value="90" Text="90" />
<asp:ListItem Value="180" Text="180" />
<asp:ListItem Value="365" Text="365" />
</asp:DropDownList>
<asp:Label ID="lblEmail" runat="server" Text="Email" />
<asp:TextBox ID="txtEmail" runat="server" MaxLength="100" />
<asp:RegularExpressionValidator ID="revEmail" runat="server" ControlToValidate="txtEmail" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:CustomValidator ID="cvEmail" runat="server" ControlToValidate="txtEmail" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPerfil" runat="server" Text="<%$ Resources:Idioma, lblPerfil %>" />
<asp:DropDownList ID="drpPerfil" runat="server" />
<asp:RequiredFieldValidator ID="rfvPerfil" runat="server" ControlToValidate="drpPerfil" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEmpresaAsignada" runat="server" Text="Empresa asignada" />
<asp:GridView ID="gvEmpresaAsignada" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEmpresa" HeaderText="Id" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkEmpresa" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreEmpresa" HeaderText="<%$ Resources:Idioma, lblEmpresa %>" />
</Columns>
</asp:GridView>
</td></tr>
<tr id="trArea" runat="server"><td>
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpDepenedencia" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvDependencia" runat="server" ControlToValidate="drpDepenedencia" ErrorMessage="*" Display="Dynamic" />
</td></tr>
<tr id="trOficina" runat="server"><td>
<asp:Label ID="lblOficina" runat="server" Text="<%$ Resources:Idioma, lblOficina %>" />
<asp:DropDownList ID="drpOficina" runat="server" />
<asp:RequiredFieldValidator ID="rfvOficina" runat="server" ControlToValidate="drpOficina" ErrorMessage="*" Display="Dynamic" />
</td></tr>
<tr><td>
<asp:Label ID="lblActivo" runat="server" Text="<%$ Resources:Idioma, lblActivo %>" />
<asp:RadioButton ID="rdoSi" runat="server" Text="Sí" GroupName="activo" Checked="true" />
<asp:RadioButton ID="rdoNo" runat="server" Text="No" GroupName="activo" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" CausesValidation="false" />
<asp:Button ID="btnAsignarEmpresa" runat="server" Text="<%$ Resources:Idioma, btnAsignarEmpresa %>" CausesValidation="false" />
</td></tr>
</table>
</asp:Content>
