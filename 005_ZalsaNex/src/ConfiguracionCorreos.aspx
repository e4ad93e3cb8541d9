<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConfiguracionCorreos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblConfiguracionCoreosCorporativos" runat="server" Text="<%$ Resources:Idioma, lblConfiguracionCoreosCorporativos %>" />
<asp:Label ID="lblEnvioCorreoPrueba" runat="server" Text="Al guardar se envía un correo de prueba a la cuenta de origen" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblErrorEnvio" runat="server" Visible="false" />
<asp:Label ID="lblHostSMTP" runat="server" Text="Servidor SMTP" />
<asp:TextBox ID="txtHost" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtHost" runat="server" ControlToValidate="txtHost" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblHostObligatorio" runat="server" Text="Servidor obligatorio" />
<asp:Label ID="lblPuerto" runat="server" Text="Puerto" />
<asp:TextBox ID="txtPuerto" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtPuerto" runat="server" ControlToValidate="txtPuerto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPuertoobligatorio" runat="server" Text="<%$ Resources:Idioma, lblPuertoobligatorio %>" />
<asp:Label ID="lblEmailOrigen" runat="server" Text="Correo de origen" />
<asp:TextBox ID="txtUsuario" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtUsuario" runat="server" ControlToValidate="txtUsuario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEmailobligatorio" runat="server" Text="<%$ Resources:Idioma, lblEmailobligatorio %>" />
<asp:RegularExpressionValidator ID="revEmail" runat="server" ControlToValidate="txtUsuario" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:Label ID="lblFormatoCorreoNoValido" runat="server" Text="Formato de correo no válido" />
<asp:Label ID="lblAliasEmailOrigen" runat="server" Text="Nombre del remitente" />
<asp:TextBox ID="txtAlias" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtAlias" runat="server" ControlToValidate="txtAlias" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAliasObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblcontrasenna" runat="server" Text="Contraseña" />
<asp:TextBox ID="txtContraseña" runat="server" TextMode="Password" />
<asp:RequiredFieldValidator ID="rfvtxtContraseña" runat="server" ControlToValidate="txtContraseña" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblContrasenaobligatoria" runat="server" Text="Contraseña obligatoria" />
<asp:Label ID="lblHabilitadoSSL" runat="server" Text="SSL" />
<asp:CheckBox ID="ChkHabilSSL" runat="server" Text="Habilitado" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
