<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarCostoControles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblListaCostoControles" runat="server" Text="Lista costo controles" />
<asp:Label ID="lblIdCostoControl" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:GridView ID="gvListaCostoControl" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
