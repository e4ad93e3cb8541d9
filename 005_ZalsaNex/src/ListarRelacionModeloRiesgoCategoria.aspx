<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionModeloRiesgoCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdModRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblPlaneacionAuditoria" runat="server" Text="<%$ Resources:Idioma, lblPlaneacionAuditoria %>" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblRelacionesCatRiesgoAmenaza" runat="server" Text="Categorías del modelo de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblModelo" runat="server" Text="Modelo" />
<asp:Label ID="lblNombreModelo" runat="server" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaRelModeloCategoria" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Código" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idModeloCategoria") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relación" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
