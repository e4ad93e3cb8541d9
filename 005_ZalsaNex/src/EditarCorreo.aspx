<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCorreo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdFuncionario" runat="server" />
<asp:Label ID="lblIdCorreo" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblEditarCorreo" runat="server" Text="Editar correo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreFuncionario" runat="server" Text="Nombre funcionario" />
<asp:Label ID="lblNombreFunc" runat="server" Text="Nombre func" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:TextBox ID="txtCorreo" runat="server" />
<asp:RequiredFieldValidator ID="rfvCorreoObligatorio" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionCorreo" runat="server" Text="Validacion correo" />
<asp:RegularExpressionValidator ID="rfvCorreo" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:CustomValidator ID="cvCorreo" runat="server" ControlToValidate="txtCorreo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
</asp:Content>
