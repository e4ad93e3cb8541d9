<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTiposAuditoriaParaImpactoFactores" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Tipos de auditoría para el impacto de los factores" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoTipoAuditoria" runat="server" Visible="false" />
<asp:Panel ID="PanelContGrilla" runat="server">
<asp:GridView ID="gvListaTiposAuditoria" runat="server" AutoGenerateColumns="false" DataKeyNames="idTipoAuditoria">
<Columns>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblTipoAuditoria %>"><ItemTemplate><asp:Label ID="lblidTipoAuditoria" runat="server" Text='<%# Eval("idTipoAuditoria") %>' Visible="false" /><%# Eval("listaTipoAuditoria") %></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ponderación completa"><ItemTemplate><asp:Label ID="lblSi" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkRiesgoFactor" runat="server" CommandName="RIESGOXFACTOR" CommandArgument='<%# Container.DataItemIndex %>' Text="Ponderar factores" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
</asp:Content>
