<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ParametroEvaluacionAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarParametrosMonitoreo" runat="server" Text="Criterios de evaluación de la auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:GridView ID="gvCriterio" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="DescripcionRangoPorcentajeCumplimiento" HeaderText="Cumplimiento" />
<asp:BoundField DataField="descripcionPE" HeaderText="Protección existente" />
<asp:TemplateField HeaderText="Riesgo residual">
<ItemTemplate><asp:Label ID="lblColor" runat="server" Text='<%# Eval("colorNivel") %>' Visible="false" /><%# Eval("descripcionRR") %></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
