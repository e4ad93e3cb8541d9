<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarHallazgosdeAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblescenariosnoTerminados" runat="server" Visible="false" />
<asp:Label ID="lblTieneRecomendacion" runat="server" Visible="false" />
<asp:Label ID="lblTienValidacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTipoImpacto" runat="server" Text="Hallazgos de control interno" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoHallazgosControlInterno" runat="server" Visible="false" />
<asp:GridView ID="gvListaHallazgosControlInterno" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idHallazgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionHallazgo" HeaderText="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblAmenaza %>"><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idHallazgo") %>' CausesValidation="false"><asp:Label ID="lblResponder" runat="server" /></asp:LinkButton></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>"><ItemTemplate><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("Respondido") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Hallazgos</asp:ListItem><asp:ListItem Value="3">Recomendaciones</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
