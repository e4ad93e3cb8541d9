<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPruebaE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Selección de sitios de prueba" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Áreas y oficinas" Value="0" /><asp:MenuItem Text="Sitios de las pruebas de cumplimiento" Value="1" /><asp:MenuItem Text="Sitios seleccionados" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvSeleccionSitiosPrueba" runat="server" ActiveViewIndex="0">
<asp:View ID="vwAreasyOficinas" runat="server">
<asp:Label ID="lblAreasseleccion" runat="server" Text="Áreas de la etapa 5" />
<asp:Label ID="lblAreasaSeleccionar" runat="server" Text="Áreas por seleccionar" />
<asp:Label ID="lblAreasSeleccionados" runat="server" Text="Áreas seleccionadas" />
<asp:Label ID="lblAreaSeleccionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblAreaSeleccionObligatorio %>" />
<asp:GridView ID="gvListaAreaElegibles" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblEstudioArea" runat="server" Visible="false" Text='<%# Eval("idEstudioArea") %>' /><asp:CheckBox ID="chkAreaSeleccionada" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="&gt;" />
<asp:Button ID="btnSelTodos" runat="server" Text="&gt;&gt;" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Quitar las áreas marcadas" />
<asp:Button ID="btndesSelUno" runat="server" Text="&lt;" />
<asp:Label ID="lblMensajeBorradoTodos" runat="server" Text="Quitar todas las áreas" />
<asp:Button ID="btndesSelTodos" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvListaAreasOrganizacionales" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Por oficinas"><ItemTemplate><asp:CheckBox ID="ChkSeleccionarOficinas" runat="server" /><asp:Label ID="lblTieneoficinaPrueba" runat="server" Visible="false" Text='<%# Eval("oficinaSeleccionPruebas") %>' /><asp:Label ID="lblEstudioArea" runat="server" Visible="false" Text='<%# Eval("idEstudioArea") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAsignar" runat="server" CommandName="ASIGNAR" CommandArgument='<%# Eval("idArea") %>' CausesValidation="false" Text="Asignar oficinas" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Quitar"><ItemTemplate><asp:CheckBox ID="ChkDeseleccion" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnReporteE5" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:View>
<asp:View ID="vwPruebaCumplimiento" runat="server">
<asp:Label ID="lblDebilidad" runat="server" Text="Sitios con debilidad en las pruebas de cumplimiento" />
<asp:GridView ID="gvSitioDebil" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccion" runat="server" /><asp:Label ID="lblIdSitioSeleccionado" runat="server" Visible="false" Text='<%# Eval("idSitio") %>' /><asp:Label ID="lblIdSitioCheck" runat="server" Visible="false" Text='<%# Eval("idSitioSeleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="identificadorNombre" HeaderText="Área" />
<asp:BoundField DataField="nombreZona" HeaderText="Zona" />
<asp:BoundField DataField="nombreOficina" HeaderText="Oficina" />
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarSitiosE6" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnReporteE6" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwSitiosSeleccionados" runat="server">
<asp:Label ID="lblSitiosSeleccionados" runat="server" Text="Sitios seleccionados" />
<asp:Label ID="lblRepeticion" runat="server" Visible="false" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreSitio" HeaderText="Sitio" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idSitio") %>' CausesValidation="false" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
