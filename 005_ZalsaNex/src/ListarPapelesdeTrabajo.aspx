<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarPapelesdeTrabajo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPapelesTrabajo" runat="server" Text="Papeles de trabajo de la etapa" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblImpacto" runat="server" Visible="false" />
<asp:Panel ID="panelGrid" runat="server" />
<asp:GridView ID="gvListapapelesTrabajo" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idPapel" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionpapelTrabajo" HeaderText="Papel de trabajo" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idPapel") %>' Text="Ver" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasArchivoPermanente" runat="server" Text="Referencias magnéticas del archivo permanente" Visible="false" />
<asp:GridView ID="gvReferencias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="descripcion" HeaderText="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:BoundField DataField="referencia" HeaderText="Referencia" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkVerref" runat="server" CommandName="VER" CommandArgument='<%# Eval("idReferencia") %>' Text="Ver" />
<asp:LinkButton ID="lnkEditar" runat="server" Visible="false" Text="<%$ Resources:Idioma, lblEditar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasHallazgos" runat="server" Text="Referencias magnéticas de los hallazgos" Visible="false" />
<asp:GridView ID="gvListaReferenciasHalazgos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="Medio" HeaderText="Medio" />
<asp:BoundField DataField="referencia" HeaderText="Referencia" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVerrefHallazgos" runat="server" CommandName="VER" CommandArgument='<%# Eval("idReferencia") %>' Text="Ver" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblReferenciasMagneticasDisennoyPlan" runat="server" Text="Referencias magnéticas del diseño y plan de pruebas" Visible="false" />
<asp:GridView ID="gvListaReferenciasDisenoyPlanEjecucion" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="Medio" HeaderText="Medio" />
<asp:BoundField DataField="referencia" HeaderText="Referencia" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVerrefDiseno" runat="server" CommandName="VER" CommandArgument='<%# Eval("IdReferencia") %>' Text="Ver" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
