<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarAuditoresporRegional" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblAsignarAuditoresaRegionales" runat="server" Text="Asignar auditoresa regionales" />
<asp:Label ID="lblRegionalesSinterminar" runat="server" Text="Regionales sinterminar" />
<asp:Label ID="lblRegionalSelected" runat="server" Text="Regional selected" />
<asp:Label ID="lblSeleccioneRegional" runat="server" Text="<%$ Resources:Idioma, lblSeleccioneRegional %>" />
<asp:DropDownList ID="drpRegionales" runat="server" AutoPostBack="true" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:GridView ID="gvListaAuditoresRegionales" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionarAuditor" runat="server" /><asp:Label ID="lblAuditorSeleccionado" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoAuditoresRegionales" runat="server" Text="No auditores regionales" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
