<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionRiesgosCriticos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCat" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblRiesgosCriticos" runat="server" Text="Riesgos críticos" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" Visible="false" />
<asp:GridView ID="gvListaCategoriaCricica" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCategoriaCritica" runat="server" /><asp:Label ID="lblSeleccionCategoria" runat="server" Text='<%# Eval("seleccionCategoria") %>' Visible="false" /><asp:Label ID="lblPosicionCategoria" runat="server" Text='<%# Eval("posicionCategoria") %>' Visible="false" /><asp:Label ID="lblIdEstudioCategoria" runat="server" Text='<%# Eval("idEstudioCategoria") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="posicionCategoria" HeaderText="Posición" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría de riesgo" />
<asp:BoundField DataField="textoImpactoCategoria" HeaderText="Impacto" />
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
