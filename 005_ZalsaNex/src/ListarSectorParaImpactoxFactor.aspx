<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarSectorParaImpactoxFactor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Sectores para el impacto de los factores" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:GridView ID="gvListaSectorE" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblSector %>"><ItemTemplate><asp:Label ID="lblidSector" runat="server" Text='<%# Eval("idSector") %>' Visible="false" /><%# Eval("nombreSector") %></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ponderación completa"><ItemTemplate><asp:Label ID="lblSi" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkAsignar" runat="server" CommandName="ASIGNAR" CommandArgument='<%# Eval("idSector") %>' Text="Ponderar factores" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
