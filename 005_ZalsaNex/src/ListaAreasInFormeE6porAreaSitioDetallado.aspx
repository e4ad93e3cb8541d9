<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaAreasInFormeE6porAreaSitioDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblInformeAreaySitio" runat="server" Text="Informe de cumplimiento por área y sitio" />
<asp:Label ID="lblNoAreasSel" runat="server" Visible="false" />
<asp:GridView ID="gvAreas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnImprimir" runat="server" Text="<%$ Resources:Idioma, btnImprimir %>" />
</asp:Content>
