<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarModelosRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoria" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoMacro" runat="server" Text="Modelos de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoModelosRiesgo" runat="server" Visible="false" />
<asp:GridView ID="gvListaModeloRiesgo" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idModRiesgo" HeaderText="Id" />
<asp:BoundField DataField="codigo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreModalidad" HeaderText="Modelo de riesgo" />
<asp:BoundField DataField="descripcionModalidad" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idModRiesgo") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idModRiesgo") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarModeloRiesgo" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
