<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarFrecuenciaEjecucionControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblFrecuenciaAplicacion" runat="server" Text="Frecuencia aplicacion" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblIdFrecuenciaAplicacion" runat="server" />
<asp:Label ID="lblExisteFrecuenciaAplicacion" runat="server" Text="Existe frecuencia aplicacion" />
<asp:GridView ID="gvListaFrecuenciaAplicacion" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
