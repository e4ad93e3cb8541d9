<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionarTipoImpacto" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Un tipo en uso no se elimina" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoImpacto" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoImpacto" runat="server" Visible="false" />
<asp:Label ID="lblImpactoNoConfigurado" runat="server" Visible="false" />
<asp:GridView ID="gvListaImpactos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ckImpacto" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idTipoImpacto" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcion" HeaderText="<%$ Resources:Idioma, lblTipoImpacto %>" />
<asp:BoundField DataField="detalleDescripcion" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkConfigurar" runat="server" CommandName="CONFIGURAR" CommandArgument='<%# Eval("idTipoImpacto") %>' CausesValidation="false" Text="Rangos de pérdida" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo" Text="Código" /><asp:ListItem Value="descripcion" Text="Descripción" /></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" ValidationGroup="Buscar" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" ValidationGroup="Buscar" />
<asp:Button ID="btnGuarda" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAgregarImpacto" runat="server" Text="Tipos de impacto" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
