<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarPreguntasCobit" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdPregunta" runat="server" />
<asp:Label ID="lblIdCriterio" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoCriterioCobit" runat="server" Text="Mantenimiento criterio cobit" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lbldescripcion" runat="server" Text="Descripcion" />
<asp:TextBox ID="txtDescripcion" runat="server" />
<asp:Label ID="lblRespuesta" runat="server" Text="<%$ Resources:Idioma, lblRespuesta %>" />
<asp:DropDownList ID="drpPeso" runat="server" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnAdicionar" runat="server" Text="Adicionar" />
</asp:Content>
