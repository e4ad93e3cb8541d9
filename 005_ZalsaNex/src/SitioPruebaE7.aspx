<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPruebaE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Selelccionsitios" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Areasy oficinas" Value="0" /><asp:MenuItem Text="Prueba cumplimiento" Value="1" /><asp:MenuItem Text="Sitios seleccionados" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvSeleccionSitiosPrueba" runat="server" ActiveViewIndex="0">
<asp:View ID="vwAreasyOficinas" runat="server">
<asp:Label ID="lblAreasseleccion" runat="server" Text="Areasseleccion" />
<asp:Label ID="lblAreasaSeleccionar" runat="server" Text="Areasa seleccionar" />
<asp:Label ID="lblAreasSeleccionados" runat="server" Text="Areas seleccionados" />
<asp:Label ID="lblAreaSeleccionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblAreaSeleccionObligatorio %>" />
<asp:GridView ID="gvListaAreaElegibles" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblEstudioArea" runat="server" /><asp:CheckBox ID="chkAreaSeleccionada" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="Sel uno" />
<asp:Button ID="btnSelTodos" runat="server" Text="Sel todos" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Button ID="btndesSelUno" runat="server" Text="Des sel uno" />
<asp:Label ID="lblMensajeBorradoTodos" runat="server" Text="Mensaje borrado todos" />
<asp:Button ID="btndesSelTodos" runat="server" Text="Des sel todos" />
<asp:GridView ID="gvListaAreasOrganizacionales" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionarOficinas" runat="server" /><asp:Label ID="lblTieneoficinaPrueba" runat="server" /><asp:LinkButton ID="lnkAsignar" runat="server" CommandName="ASIGNAR" Text="Asignar" /><asp:Label ID="lblEstudioArea" runat="server" /><asp:CheckBox ID="ChkDeseleccion" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnReporteE5" runat="server" Text="Reporte e" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
<asp:View ID="vwPruebaCumplimiento" runat="server">
<asp:Label ID="lblDebilidad" runat="server" Text="Debilidad" />
<asp:GridView ID="gvSitioDebil" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccion" runat="server" /><asp:Label ID="lblIdSitioSeleccionado" runat="server" /><asp:Label ID="lblIdSitioCheck" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarSitiosE6" runat="server" Text="Agregar sitios e" />
<asp:Button ID="btnReporteE6" runat="server" Text="Reporte e" />
</asp:View>
<asp:View ID="vwSitiosSeleccionados" runat="server">
<asp:Label ID="lblSitiosSeleccionados" runat="server" Text="Sitios seleccionados" />
<asp:Label ID="lblRepeticion" runat="server" Text="Repeticion" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
