<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelModeloCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdModRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lbl" runat="server" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblTitulo" runat="server" Text="Relación modelo de riesgo - categoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRelacionExito" runat="server" Visible="false" />
<asp:Label ID="lblModeloRiesgo" runat="server" Text="Modelo de riesgo" />
<asp:Label ID="lblDescripcion" runat="server" />
<asp:Label ID="lblNoCategorias" runat="server" Visible="false" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Código" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEstablecer" runat="server" CommandName="ESTABLECER RELACION" CommandArgument='<%# Eval("idCategoriaRiesgo") %>' CausesValidation="false" Text="Establecer relación" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantCategoria" runat="server" Text="<%$ Resources:Idioma, btnMantCategoria %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
