<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarAuditoresporRegional" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblAsignarAuditoresaRegionales" runat="server" Text="Auditores de cada regional" />
<asp:Label ID="lblRegionalesSinterminar" runat="server" Text="Las regionales sin auditores siguen en estudio" />
<asp:Label ID="lblRegionalSelected" runat="server" Visible="false" />
<asp:Label ID="lblSeleccioneRegional" runat="server" Text="<%$ Resources:Idioma, lblSeleccioneRegional %>" />
<asp:DropDownList ID="drpRegionales" runat="server" AutoPostBack="true" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:GridView ID="gvListaAuditoresRegionales" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField>
<ItemTemplate>
<asp:CheckBox ID="ChkSeleccionarAuditor" runat="server" />
<asp:Label ID="lblAuditorSeleccionado" runat="server" Text='<%# Eval("seleccionado") %>' Visible="false" />
</ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="idUsuario" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="Auditor" HeaderText="<%$ Resources:Idioma, lblAuditor %>" />
<asp:BoundField DataField="perfil" HeaderText="Perfil" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNoAuditoresRegionales" runat="server" Visible="false" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
