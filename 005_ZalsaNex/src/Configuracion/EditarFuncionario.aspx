<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFuncionario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFuncionario" runat="server" Visible="false" />
<asp:Label ID="lblIdCargo" runat="server" Visible="false" />
<asp:Label ID="lblIdCorreo" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblEditarFuncionario" runat="server" Text="Funcionario" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblFuncionario" runat="server" Text="Nombre del funcionario" />
<asp:TextBox ID="txtFuncionario" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreFuncionario" runat="server" ControlToValidate="txtFuncionario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionFuncionario" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvFuncionario" runat="server" ControlToValidate="txtFuncionario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDepenedencia" runat="server" Text="Dependencia" />
<asp:DropDownList ID="drpDepenedencia" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvDependencia" runat="server" ControlToValidate="drpDepenedencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:RequiredFieldValidator ID="rfvCargo" runat="server" ControlToValidate="drpCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCorreo" runat="server" Text="<%$ Resources:Idioma, lblCorreo %>" />
<asp:TextBox ID="txtCorreo" runat="server" MaxLength="100" />
<asp:Button ID="btnCorreo" runat="server" Text="Agregar correo" CausesValidation="false" Visible="false" />
<asp:CustomValidator ID="cvCorreo" runat="server" ControlToValidate="txtCorreo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RegularExpressionValidator ID="rfvCorreo" runat="server" ControlToValidate="txtCorreo" ErrorMessage="*" Display="Dynamic" ValidationExpression="\w+([-+.&#39;]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:GridView ID="gvListaCorreos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="direccionCorreo" HeaderText="<%$ Resources:Idioma, lblCorreo %>" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idCorreo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idCorreo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblMensCorreo" runat="server" Visible="false" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" CausesValidation="false" Visible="false" />
</asp:Content>
