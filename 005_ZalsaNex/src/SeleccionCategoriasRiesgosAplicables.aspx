<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionCategoriasRiesgosAplicables" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Categorías de riesgo aplicables" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblError" runat="server" Visible="false" />
<asp:Label ID="lblConImpacto" runat="server" Visible="false" />
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Código" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCategoria" runat="server" /><asp:Label ID="lblIdCategorias" runat="server" Text='<%# Eval("seleccionado") %>' Visible="false" /><asp:Label ID="lblIdModRiesgo" runat="server" Text='<%# Eval("idModRiesgo") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría" />
<asp:BoundField DataField="nombreModalidad" HeaderText="Modelo de riesgo" />
</Columns>
</asp:GridView>
<asp:Button ID="btnCategoriasRiesgo" runat="server" CausesValidation="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
