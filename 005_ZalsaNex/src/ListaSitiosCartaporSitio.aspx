<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaSitiosCartaporSitio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCarta" runat="server" Text="Cartas de entrega por sitio" />
<asp:Label ID="lblSitiosCompletar" runat="server" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="nombresitio" HeaderText="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>"><ItemTemplate><asp:Label ID="lblSitioSeleccionado" runat="server" Visible="false" Text='<%# Eval("idSitioSeleccionado") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idSitioSeleccionado") %>' CausesValidation="false"><asp:Label ID="lblAccionHacer" runat="server" /></asp:LinkButton></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
