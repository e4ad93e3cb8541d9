<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaEjecucionSeguimiento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Text="Areass sin opinion" />
<asp:Label ID="lblareaSeleccionada" runat="server" Text="Area seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultadospor sitioyamenaza" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
</asp:View>
</asp:MultiView>
</asp:Content>
