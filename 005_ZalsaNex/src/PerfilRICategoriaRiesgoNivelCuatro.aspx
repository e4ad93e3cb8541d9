<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRICategoriaRiesgoNivelCuatro" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" />
<asp:Label ID="lblIdNivel" runat="server" />
<asp:Label ID="lblIdRango" runat="server" />
<asp:Label ID="lblIdRiesgoAmenazaEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblIndicadoresRangoPerdida" runat="server" Text="Indicadores rango perdida" />
<asp:Label ID="lblDatosCategoria" runat="server" Text="<%$ Resources:Idioma, lblDatosCategoria %>" />
<asp:Label ID="lblNombreCategoria" runat="server" Text="Nombre categoria" />
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Nunero total amenazas" />
<asp:Label ID="lblAmenazas" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo categoria" />
<asp:Label ID="lblRiesgoInherente" runat="server" Text="Riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="Significado riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" Text="Significado riesgo" />
<asp:GridView ID="gvAmenazasPorRangoPerdida" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Content>
