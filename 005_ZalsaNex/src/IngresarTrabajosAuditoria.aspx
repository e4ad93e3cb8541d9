<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.IngresarTrabajosAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTituloIngresarTA" runat="server" Text="Titulo ingresar TA" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoTrabajoAud" runat="server" Text="No trabajo aud" />
<asp:Label ID="lblRelacion" runat="server" Text="<%$ Resources:Idioma, lblRelacion %>" />
<asp:Panel ID="PanelContGrillaTrabajos" runat="server" />
<asp:GridView ID="gvListaTrabajosAuditoria" runat="server" AutoGenerateColumns="true" DataKeyNames="idTrabajosAuditoria">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccion" runat="server" /><asp:Label ID="lblIdTrabajos" runat="server" /><asp:Label ID="lblIdTipoAuditoria" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Mantenimiento" />
</asp:Content>
