<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarMacroprocesos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoMacro" runat="server" Text="Macroprocesos" />
<asp:Label ID="lblNoMacroproceso" runat="server" Visible="false" />
<asp:GridView ID="gvListaMacroproceso" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="DESCRIPCIONMACROPROCESO" HeaderText="Macroproceso" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("IDMACROPROCESO") %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("IDMACROPROCESO") %>' Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="NOMBRETIPO" HeaderText="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:BoundField DataField="RESPONSABLE" HeaderText="<%$ Resources:Idioma, lblResponsable %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarMacroproceso" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
