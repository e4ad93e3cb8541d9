<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionesEscenarioObjetivoControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblIdTipoEscenario" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblRelEscAplicacionObjCtrl" runat="server" Text="Rel esc aplicacion obj ctrl" />
<asp:Label ID="lblRelEscTIObjCtrl" runat="server" Text="Rel esc TI obj ctrl" />
<asp:Label ID="lblRelEscITObjCtrl" runat="server" Text="Rel esc IT obj ctrl" />
<asp:Label ID="lblRelEscObjCtrl" runat="server" Text="Rel esc obj ctrl" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblDescripcionEscenario" runat="server" Text="Descripcion escenario" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:GridView ID="gvListaRelEscenarioObjetivo" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relacion" />
</asp:Content>
