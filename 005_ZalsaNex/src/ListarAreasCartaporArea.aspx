<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAreasCartaporArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCarta" runat="server" Text="Cartas de entrega por área" />
<asp:GridView ID="gvAreas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>"><ItemTemplate><asp:Label ID="lblEstudioareaSeleccionada" runat="server" Visible="false" Text='<%# Eval("idEstudioArea") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEstudioArea") %>' CausesValidation="false"><asp:Label ID="lblAccionHacer" runat="server" /></asp:LinkButton></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
