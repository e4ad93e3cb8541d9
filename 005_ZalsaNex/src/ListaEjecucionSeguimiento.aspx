<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaEjecucionSeguimiento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblareaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultados de la evaluación por área y sitio" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
</asp:View>
</asp:MultiView>
</asp:Content>
