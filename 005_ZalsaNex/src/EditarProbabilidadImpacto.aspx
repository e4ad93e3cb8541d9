<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarProbabilidadImpacto" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblidProbabilidad" runat="server" Visible="false" />
<asp:Label ID="lblidprobabilidadEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblidImpacto" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarParametrosGenerales" runat="server" Text="Textos de probabilidad e impacto" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblProbabilidad" runat="server" Text="<%$ Resources:Idioma, lblProbabilidad %>" />
<asp:GridView ID="gvProbabilidad" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="valorProbabilidad" HeaderText="<%$ Resources:Idioma, lblValor %>" />
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdProbabilidadEmpresa" runat="server" Text='<%# Eval("idProbabilidadEmpresa") %>' Visible="false" />
<asp:Label ID="lblIdDescripcion" runat="server" Text='<%# Eval("idDescripcion") %>' Visible="false" />
<asp:TextBox ID="txtTextoProbabilidad" runat="server" Text='<%# Eval("texto") %>' />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:GridView ID="gvImpacto" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="valorImpacto" HeaderText="<%$ Resources:Idioma, lblValor %>" />
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdImpactoEmpresa" runat="server" Text='<%# Eval("idImpactoEmpresa") %>' Visible="false" />
<asp:Label ID="lblIdDescripcion" runat="server" Text='<%# Eval("idDescripcion") %>' Visible="false" />
<asp:TextBox ID="txtTextoImpacto" runat="server" Text='<%# Eval("texto") %>' />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
