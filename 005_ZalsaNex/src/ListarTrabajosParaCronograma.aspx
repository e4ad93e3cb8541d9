<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTrabajosParaCronograma" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Cronograma anual de los trabajos" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Visible="false" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaTrabajosAuditoriaCronograma" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TemplateField HeaderText="Detallado">
<ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("respondido") %>' Visible="false" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idTrabajoAuditoria") %>'><asp:Label ID="lblResponder" runat="server" /></asp:LinkButton></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Button ID="btnCerrarPlan" runat="server" Text="Cerrar plan" Visible="false" />
</asp:Content>
