<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RastrosCambiosBD" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblOpcion" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Text="Rastros de cambios de las auditorías" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblRastrosCambios" runat="server" Text="Rastros de cambios" />
<table id="tblEstudios" runat="server">
<tr><td>
<asp:Label ID="lblEstudios" runat="server" Text="<%$ Resources:Idioma, lblEstudios %>" />
<asp:Label ID="lblNoEstudio" runat="server" Visible="false" />
<asp:GridView ID="gvListaEstudios" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idEstudio" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreEstudio" HeaderText="Auditoría" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkConsultar" runat="server" CommandName="CONSULTAR" CommandArgument='<%# Eval("idEstudio") %>' Text="Consultar" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</td></tr>
</table>
</asp:Content>
