<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarPapelesdeTrabajo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPapelesTrabajo" runat="server" Text="Papeles trabajo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:Panel ID="panelGrid" runat="server" />
<asp:GridView ID="gvListapapelesTrabajo" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" Text="Ver" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasArchivoPermanente" runat="server" Text="Referencias magneticas archivo permanente" />
<asp:GridView ID="gvReferencias" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerref" runat="server" CommandName="VER" Text="Verref" /><asp:LinkButton ID="lnkEditar" runat="server" Text="Editar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasHallazgos" runat="server" Text="Referencias magneticas hallazgos" />
<asp:GridView ID="gvListaReferenciasHalazgos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerrefHallazgos" runat="server" CommandName="VER" Text="Verref hallazgos" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasDisennoyPlan" runat="server" Text="Referencias magneticas disennoy plan" />
<asp:GridView ID="gvListaReferenciasDisenoyPlanEjecucion" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerrefDiseno" runat="server" CommandName="VER" Text="Verref diseno" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
