<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarHallazgosdePruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblescenariosnoTerminados" runat="server" Visible="false" />
<asp:Label ID="lblTieneRecomendacion" runat="server" Visible="false" />
<asp:Label ID="lblTienValidacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" />
<asp:Label ID="lblNoGeneraNingunHallazgoPruebas" runat="server" Visible="false" />
<asp:Panel ID="PanelHallazgos" runat="server">
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:DropDownList ID="drpSitioPrueba" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoHallazgosPruebas" runat="server" Visible="false" />
<asp:GridView ID="gvListaHallazgosPruebas" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idHallazgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionHallazgo" HeaderText="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblAmenaza %>"><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idHallazgo") %>' CausesValidation="false"><asp:Label ID="lblResponder" runat="server" /></asp:LinkButton></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>"><ItemTemplate><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("Respondido") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Hallazgos detallados</asp:ListItem><asp:ListItem Value="3">Hallazgos de las pruebas de cumplimiento</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
