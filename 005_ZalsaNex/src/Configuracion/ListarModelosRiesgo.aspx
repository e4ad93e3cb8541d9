<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarModelosRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdCategoria" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoMacro" runat="server" Text="Listado macro" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoModelosRiesgo" runat="server" Text="No modelos riesgo" />
<asp:GridView ID="gvListaModeloRiesgo" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarModeloRiesgo" runat="server" Text="Agregar modelo riesgo" />
</asp:Content>
