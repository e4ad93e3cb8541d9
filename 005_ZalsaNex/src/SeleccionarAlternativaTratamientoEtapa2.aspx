<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionarAlternativaTratamientoEtapa2" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSeleccionAlternativaTAmenaza" runat="server" Text="<%$ Resources:Idioma, lblSeleccionAlternativa %>" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:GridView ID="gvListaAmenazas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:BoundField DataField="descripcionRiesgoInherente" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:TemplateField HeaderText="Selección"><ItemTemplate><asp:CheckBox ID="chkAmenaza" runat="server" Visible="false" /><asp:Label ID="lblSeleccion" runat="server" Visible="false" Text='<%# Eval("seleccion") %>' /><asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenaza") %>' /><asp:Label ID="lblColor" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Riesgo inherente"><ItemTemplate><asp:Label ID="lblValorRiesgo" runat="server" Text='<%# Eval("riesgoInherente") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblTerminado %>"><ItemTemplate><asp:Label ID="lblTerminado" runat="server" /><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("terminado") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEstudioAmenaza") %>' Text="<%$ Resources:Idioma, lblAlternativaTratamiento %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblSinRiesgo" runat="server" Text="Ninguna amenaza del estudio quedó con riesgo inherente mayor que uno ni fue elegida." Visible="false" />
<asp:Label ID="lblEscenarioSinAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEscenarioSinAmenaza %>" Visible="false" />
<asp:Label ID="lblSinSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccionAlternativa %>" Visible="false" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Visible="false" />
<asp:CheckBoxList ID="chkAlternativa" runat="server" Visible="false" />
<asp:Label ID="lblAlternativa" runat="server" Visible="false" />
<asp:Button ID="btnGuardarAlternativa" runat="server" Text="<%$ Resources:Idioma, btnGuardarAlternativa %>" Visible="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReportes" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
