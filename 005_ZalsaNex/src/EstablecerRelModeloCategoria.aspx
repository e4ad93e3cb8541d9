<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelModeloCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdModRiesgo" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lbl" runat="server" Text="Lbl" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRelacionExito" runat="server" Text="<%$ Resources:Idioma, lblRelacionExito %>" />
<asp:Label ID="lblModeloRiesgo" runat="server" Text="Modelo riesgo" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:Label ID="lblNoCategorias" runat="server" Text="No categorias" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnMantCategoria" runat="server" Text="<%$ Resources:Idioma, btnMantCategoria %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
