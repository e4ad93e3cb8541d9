<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarHallazgosdeAuditoriaporEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblescenariosnoTerminados" runat="server" Visible="false" />
<asp:Label ID="lblTerminado" runat="server" Visible="false" />
<asp:Label ID="lblTieneRecomendacion" runat="server" Visible="false" />
<asp:Label ID="lblTienValidacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTituloMayor" runat="server" Text="Plan de seguimiento de los hallazgos de control interno" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoHallazgosControlInterno" runat="server" Visible="false" />
<asp:GridView ID="gvListaHallazgosControlInterno" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idHallazgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionHallazgo" HeaderText="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblAmenaza %>"><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idHallazgo") %>' CausesValidation="false"><asp:Label ID="lblResponder" runat="server" /></asp:LinkButton></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Planeado"><ItemTemplate><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("respondido") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Responsables de implantar</asp:ListItem><asp:ListItem Value="3">Responsables que vencen en 30 días</asp:ListItem><asp:ListItem Value="4">Auditores asignados que vencen en 30 días</asp:ListItem><asp:ListItem Value="5">Cargos responsables que vencen en 30 días</asp:ListItem><asp:ListItem Value="6">Plan de mejoramiento</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
