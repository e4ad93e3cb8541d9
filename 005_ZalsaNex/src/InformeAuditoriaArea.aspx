<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InformeAuditoriaArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdMenu" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblInformeAreaySitio" runat="server" Text="Informe areay sitio" />
<asp:Label ID="DebeSeleccionar" runat="server" Text="Debe seleccionar" />
<asp:GridView ID="gvArea" runat="server" AutoGenerateColumns="true" DataKeyNames="idArea">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkAreaTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkAreaTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnImprimirArea" runat="server" Text="Imprimir area" />
</asp:Content>
