<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarOficinas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Selelccionsitios" />
<asp:Label ID="lblAreasseleccion" runat="server" Text="Areasseleccion" />
<asp:Label ID="lblSeleccioneOficinas" runat="server" Text="Seleccione oficinas" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:GridView ID="gvListaOficinasporArea" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionarOficinas" runat="server" /><asp:Label ID="lblTieneoficinaPrueba" runat="server" /><asp:Label ID="lblAreadeoficina" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoOficinas" runat="server" Text="No oficinas" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnMantenimientoOficinas" runat="server" Text="Mantenimiento oficinas" />
</asp:Content>
