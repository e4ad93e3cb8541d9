<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEscenariosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEscenariosObjetivos" runat="server" Text="<%$ Resources:Idioma, lnkObjetivosControlEscenarios %>" />
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="<%$ Resources:Idioma, lblEscenario %>" />
<asp:TemplateField HeaderText="Con objetivos"><ItemTemplate><asp:Label ID="lblRelacionado" runat="server" /><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("seleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkRelacionar" runat="server" CommandName="RELACIONAR" CommandArgument='<%# Eval("idEstudioEscenario") %>' Text="<%$ Resources:Idioma, lblObjetivos %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
