<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.Funcionario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoFuncionarios" runat="server" Text="Funcionarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoFuncionario" runat="server" Visible="false" />
<asp:GridView ID="gvListaFuncionario" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idFuncionario" HeaderText="Id" />
<asp:BoundField DataField="codigo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreFuncionario" HeaderText="Funcionario" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idFuncionario") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idFuncionario") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="nombreFuncionario">Nombre</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Texto a buscar" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarFuncionario" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" CausesValidation="false" />
</asp:Content>
