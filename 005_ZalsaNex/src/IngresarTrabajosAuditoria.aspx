<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.IngresarTrabajosAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTituloIngresarTA" runat="server" Text="Trabajos de auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="Label1" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoTrabajoAud" runat="server" Visible="false" />
<asp:Label ID="lblRelacion" runat="server" Text="<%$ Resources:Idioma, lblRelacion %>" />
<asp:Panel ID="PanelContGrillaTrabajos" runat="server">
<asp:GridView ID="gvListaTrabajosAuditoria" runat="server" AutoGenerateColumns="false" DataKeyNames="idTrabajoAuditoria">
<Columns>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblSeleccionar %>">
<ItemTemplate><asp:CheckBox ID="chkSeleccion" runat="server" /><asp:Label ID="lblIdTrabajos" runat="server" Text='<%# Eval("trabajoseleccionplan") %>' Visible="false" /><asp:Label ID="lblIdTipoAuditoria" runat="server" Text='<%# Eval("idTipoAuditoria") %>' Visible="false" /></ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="idTrabajoAuditoria" HeaderText="Id" />
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="DetalleTrabajoAuditoria" HeaderText="Detalle" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkModificar" runat="server" CommandName="MODIFICAR" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Nuevo trabajo" Enabled="false" />
</asp:Content>
