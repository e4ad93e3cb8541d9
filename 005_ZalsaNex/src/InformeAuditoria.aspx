<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InformeAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdMenu" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblInformeAreaySitio" runat="server" Text="Informe areay sitio" />
<asp:Label ID="lblFaltanSitiosoHallazgos" runat="server" Text="Faltan sitioso hallazgos" />
<asp:Label ID="lblNoSitiosSel" runat="server" Text="No sitios sel" />
<asp:Label ID="lblFalta" runat="server" Text="Falta" />
<asp:GridView ID="gvSitio" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /><asp:Label ID="lblSitioSeleccionado" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnImprimirSitio" runat="server" Text="Imprimir sitio" />
</asp:Content>
