<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionModeloRiesgoCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdModRiesgo" runat="server" />
<asp:Label ID="lblPlaneacionAuditoria" runat="server" Text="<%$ Resources:Idioma, lblPlaneacionAuditoria %>" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblRelacionesCatRiesgoAmenaza" runat="server" Text="Relaciones cat riesgo amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblModelo" runat="server" Text="Modelo" />
<asp:Label ID="lblNombreModelo" runat="server" Text="Nombre modelo" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:GridView ID="gvListaRelModeloCategoria" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relacion" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
