<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarElementosReporteRI" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblVistaReporte" runat="server" Text="Vista reporte" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblListadoCategoria" runat="server" Text="Listado categoria" />
<asp:Label ID="lblListadoAreas" runat="server" Text="Listado areas" />
<asp:Label ID="lblListadoEscenarios" runat="server" Text="Listado escenarios" />
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Content>
