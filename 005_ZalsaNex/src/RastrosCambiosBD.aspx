<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RastrosCambiosBD" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblOpcion" runat="server" Text="<%$ Resources:Idioma, lblOpcion %>" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblRastrosCambios" runat="server" Text="Rastros cambios" />
<table id="tblEstudios" runat="server">
<tr><td>
<asp:Label ID="lblEstudios" runat="server" Text="<%$ Resources:Idioma, lblEstudios %>" />
<asp:Label ID="lblNoEstudio" runat="server" Text="No estudio" />
<asp:GridView ID="gvListaEstudios" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
</td></tr>
</table>
</asp:Content>
