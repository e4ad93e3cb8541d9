<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTiposProceso" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoZonas" runat="server" Text="Tipos de proceso" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblTipoProceso" runat="server" Visible="false" />
<asp:GridView ID="gvListaTiposProceso" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="NOMBRETIPO" HeaderText="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("IDTIPOMACRO") %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("IDTIPOMACRO") %>' Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarTipo" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
