<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InformeAuditoriaArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdMenu" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblInformeAreaySitio" runat="server" />
<asp:Label ID="DebeSeleccionar" runat="server" Text="Seleccione al menos un área." Visible="false" />
<asp:GridView ID="gvArea" runat="server" AutoGenerateColumns="false" DataKeyNames="idArea">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkAreaTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkAreaTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
</Columns>
</asp:GridView>
<asp:Button ID="btnImprimirArea" runat="server" Text="Imprimir informe" />
</asp:Content>
