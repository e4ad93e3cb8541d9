<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SesionIniciadaEnOtroEquipo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNoSesionIniciadaOtroEquipo" runat="server" Text="<%$ Resources:Idioma, lblNoSesionIniciadaOtroEquipo %>" />
</asp:Content>
