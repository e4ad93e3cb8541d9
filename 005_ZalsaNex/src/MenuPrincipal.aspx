<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MenuPrincipal" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Image ID="Image1" runat="server" ImageUrl="~/Imagenes/blanco.gif" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
</asp:Content>
