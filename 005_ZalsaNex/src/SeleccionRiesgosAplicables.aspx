<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionRiesgosAplicables" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCateg" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblRiesgosAplicables" runat="server" Text="Riesgos aplicables" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" Visible="false" />
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Código" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCategoria" runat="server" /><asp:Label ID="lblIdEstudioCategoria" runat="server" Text='<%# Eval("idEstudioCategoria") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría de riesgo" />
<asp:BoundField DataField="nombreModalidad" HeaderText="Modalidad" />
</Columns>
</asp:GridView>
<asp:Button ID="btnCategoriasRiesgo" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
