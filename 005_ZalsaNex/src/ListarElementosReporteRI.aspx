<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarElementosReporteRI" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblVistaReporte" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblListadoCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategorias %>" />
<asp:Label ID="lblListadoAreas" runat="server" Text="<%$ Resources:Idioma, lblAreas %>" />
<asp:Label ID="lblListadoEscenarios" runat="server" Text="<%$ Resources:Idioma, lblEscenarios %>" />
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="<%$ Resources:Idioma, lblCategoria %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerReporte" runat="server" CommandName="VER REPORTE" CommandArgument='<%# Eval("idEstudioCategoria") %>' Text="<%$ Resources:Idioma, lblVerReporte %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idArea" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerReporte" runat="server" CommandName="VER REPORTE" CommandArgument='<%# Eval("idEstudioArea") %>' Text="<%$ Resources:Idioma, lblVerReporte %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="<%$ Resources:Idioma, lblEscenario %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerReporte" runat="server" CommandName="VER REPORTE" CommandArgument='<%# Eval("idEstudioEscenario") %>' Text="<%$ Resources:Idioma, lblVerReporte %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
