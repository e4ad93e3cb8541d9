<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCorreo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFuncionario" runat="server" Visible="false" />
<asp:Label ID="lblIdCorreo" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblEditarCorreo" runat="server" Text="Correo del funcionario" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNombreFuncionario" runat="server" Text="Funcionario" />
<asp:Label ID="lblNombreFunc" runat="server" />
<asp:Label ID="lblFuncionario" runat="server" Text="<%$ Resources:Idioma, lblCorreo %>" />
<asp:TextBox ID="txtCorreo" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvCorreoObligatorio" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionCorreo" runat="server" Text="Correo obligatorio" />
<asp:RegularExpressionValidator ID="rfvCorreo" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:CustomValidator ID="cvCorreo" runat="server" ControlToValidate="txtCorreo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" CausesValidation="false" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:Content>
