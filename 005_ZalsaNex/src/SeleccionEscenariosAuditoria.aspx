<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionEscenariosAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSeleccionEscenarios" runat="server" Text="Selección de escenarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoEscenarios" runat="server" Visible="false" />
<asp:Label ID="lblError" runat="server" Visible="false" />
<asp:Panel ID="PanelEscenarios" runat="server">
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkEscenario" runat="server" /><asp:Label ID="lblIdEstudioEscenario" runat="server" Text='<%# Eval("idEstudioEscenario") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idEscenario" HeaderText="Código" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="Escenario" />
<asp:BoundField DataField="detalleEscenario" HeaderText="Detalle" />
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnMantenimientoEscenarios" runat="server" Text="Mantenimiento de escenarios" />
</asp:Content>
