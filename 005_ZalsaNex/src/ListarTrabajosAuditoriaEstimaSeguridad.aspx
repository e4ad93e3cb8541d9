<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTrabajosAuditoriaEstimaSeguridad" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Cuestionarios de los trabajos de auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoFactorImpacto" runat="server" Visible="false" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaTrabajosAudInterna" runat="server" AutoGenerateColumns="false" DataKeyNames="idTrabajoAuditoria">
<Columns>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>">
<ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblidTrabajoAuditoria" runat="server" Text='<%# Eval("idTrabajoAuditoria") %>' Visible="false" /></ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkRespuestas" runat="server" CommandName="RESPUESTAS" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblResponder %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
</asp:Content>
