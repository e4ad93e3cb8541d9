<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MenuPlaneaciones" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoEmpresas" runat="server" Text="Listado empresas" />
<asp:Label ID="lblAnnoFiscal" runat="server" Text="<%$ Resources:Idioma, lblAnnoFiscal %>" />
<asp:DropDownList ID="drpAnnoFiscal" runat="server" AutoPostBack="true" />
<asp:Button ID="btnMantenimientoAnnoFiscal" runat="server" Text="Mantenimiento años fiscales" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
</asp:Content>
