<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaSitiosInFormeE6porSitioAmenazaDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblInformeSitioA" runat="server" Text="Informe sitio a" />
<asp:Label ID="lblFaltanSitiosoHallazgos" runat="server" Text="Faltan sitioso hallazgos" />
<asp:Label ID="lblNoSitiosSel" runat="server" Text="No sitios sel" />
<asp:Label ID="lblSitiosCompletar" runat="server" Text="Sitios completar" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:Label ID="lblSitioSeleccionado" runat="server" /><asp:CheckBox ID="chkSitio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
