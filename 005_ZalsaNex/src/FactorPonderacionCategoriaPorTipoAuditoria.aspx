<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.FactorPonderacionCategoriaPorTipoAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdModeloRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblidFactorRiesgoAsigna" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoAuditoria" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Ponderación de factores por categoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:MultiView ID="mvAsignaImpacto" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaFactores" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Código"><ItemTemplate><asp:Label ID="lblidFactorR" runat="server" Text='<%# Eval("idFactorRiesgo") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:TemplateField HeaderText="Ponderado"><ItemTemplate><asp:Label ID="lblSi" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idFactorRiesgo") %>' Text="Ponderar" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblFactorRiesgoElegido" runat="server" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Categoría"><ItemTemplate><asp:Label ID="lblIdCategoria" runat="server" Text='<%# Eval("idCategoriaRiesgo") %>' Visible="false" /><%# Eval("descripcionCategoria") %></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblPeso %>"><ItemTemplate><asp:TextBox ID="txtimpacto" runat="server" MaxLength="3" Text='<%# Eval("pesoCategoriaFactor") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
