<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionTrabajo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lbltitulo" runat="server" Text="Selección de los trabajos del plan" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblRelacionDetalle" runat="server" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoRespondeTotalCuestionarios" runat="server" Visible="false" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idTrabajoAuditoria" HeaderText="Id" />
<asp:BoundField DataField="ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="nombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="Total" HeaderText="Total" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblSeleccionar %>">
<ItemTemplate><asp:CheckBox ID="ChkSeleccionaTrabajo" runat="server" /><asp:Label ID="lblIdTrabajos" runat="server" Text='<%# Eval("trabajoSeleccionado") %>' Visible="false" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
