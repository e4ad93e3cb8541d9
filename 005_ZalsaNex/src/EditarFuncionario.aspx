<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFuncionario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdFuncionario" runat="server" />
<asp:Label ID="lblIdCargo" runat="server" />
<asp:Label ID="lblIdCorreo" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblEditarFuncionario" runat="server" Text="Editar funcionario" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:TextBox ID="txtFuncionario" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreFuncionario" runat="server" ControlToValidate="txtFuncionario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionFuncionario" runat="server" Text="Validacion funcionario" />
<asp:CustomValidator ID="cvFuncionario" runat="server" ControlToValidate="txtFuncionario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDepenedencia" runat="server" Text="Depenedencia" />
<asp:DropDownList ID="drpDepenedencia" runat="server" />
<asp:RequiredFieldValidator ID="rfvDependencia" runat="server" ControlToValidate="drpDepenedencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:RequiredFieldValidator ID="rfvCargo" runat="server" ControlToValidate="drpCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCorreo" runat="server" Text="<%$ Resources:Idioma, lblCorreo %>" />
<asp:TextBox ID="txtCorreo" runat="server" />
<asp:Button ID="btnCorreo" runat="server" Text="Correo" />
<asp:CustomValidator ID="cvCorreo" runat="server" ControlToValidate="txtCorreo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RegularExpressionValidator ID="rfvCorreo" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:GridView ID="gvListaCorreos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblMensCorreo" runat="server" Text="Mens correo" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
</asp:Content>
