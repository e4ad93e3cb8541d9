<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audListarEmpresas" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Entidades vigiladas por auditar" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoSeleccionados" runat="server" Visible="false" />
<asp:Panel ID="panelContenido" runat="server">
<asp:GridView ID="gvEmpresas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccion" runat="server" /><asp:Label ID="lblIdEmpresas" runat="server" Text='<%# Eval("empresaSeleccionPlan") %>' Visible="false" /><asp:Label ID="lblIdSector" runat="server" Text='<%# Eval("idSector") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idEmpresa" HeaderText="Id" />
<asp:BoundField DataField="nombreEmpresa" HeaderText="Entidad" />
<asp:BoundField DataField="nombreSector" HeaderText="<%$ Resources:Idioma, lblSector %>" />
<asp:BoundField DataField="contacto" HeaderText="<%$ Resources:Idioma, lblContacto %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEmpresa") %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Panel>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
