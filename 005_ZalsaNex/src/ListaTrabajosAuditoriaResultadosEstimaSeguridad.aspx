<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaTrabajosAuditoriaResultadosEstimaSeguridad" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Resultados del nivel de seguridad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblnoRespondeTotalCuestionarios" runat="server" Visible="false" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaTrabajosAudInterna" runat="server" AutoGenerateColumns="false" DataKeyNames="idTrabajoAuditoria">
<Columns>
<asp:BoundField DataField="idTrabajoAuditoria" HeaderText="Id" />
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="RESULTADOS" CommandArgument='<%# Container.DataItemIndex %>' Text="<%$ Resources:Idioma, lblVer %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
</asp:Content>
