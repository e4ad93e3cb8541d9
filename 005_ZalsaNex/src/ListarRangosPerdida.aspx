<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRangosPerdida" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Un rango en uso no se elimina" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdMetodo" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoImpacto" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblListaRangoPerdida" runat="server" Text="Rangos de pérdida" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblMetodo" runat="server" Text="Método" />
<asp:Label ID="lblNombreMetodo" runat="server" />
<asp:Label ID="lblTipoImpacto" runat="server" Text="<%$ Resources:Idioma, lblTipoImpacto %>" />
<asp:Label ID="lblNombreTipoImpacto" runat="server" />
<asp:Label ID="lblMillon" runat="server" Text="Valores en millones" Visible="false" />
<asp:Label ID="lblRangoPerdida" runat="server" Visible="false" />
<asp:GridView ID="gvListaRangoPerdida" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="valorImpacto" HeaderText="<%$ Resources:Idioma, lblValorImpacto %>" />
<asp:BoundField DataField="texto" HeaderText="<%$ Resources:Idioma, lblImpacto %>" />
<asp:BoundField DataField="valorInicialS" HeaderText="<%$ Resources:Idioma, lblValorInicial %>" />
<asp:BoundField DataField="valorFinalS" HeaderText="<%$ Resources:Idioma, lblValorFinal %>" />
<asp:BoundField DataField="puntoMedioS" HeaderText="Punto medio" />
<asp:BoundField DataField="descripcion" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idRango") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idRango") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnConfigurar" runat="server" Text="Configurar rangos" />
</asp:Content>
