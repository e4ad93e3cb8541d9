<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPrueba" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Sitios de prueba" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblFaltaAsignarOficinas" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Áreas y oficinas" Value="0" /><asp:MenuItem Text="Sitios seleccionados" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvSeleccionSitiosPrueba" runat="server" ActiveViewIndex="0">
<asp:View ID="vwAreasyOficinas" runat="server">
<asp:Label ID="lblAreasseleccion" runat="server" Text="Áreas de las amenazas con riesgo 3 o 4 y protección 1 o 2" />
<asp:Label ID="lblAreaSeleccionObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblAreasaSeleccionar" runat="server" Text="Áreas por seleccionar" />
<asp:GridView ID="gvListaAreaElegibles" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkAreaSeleccionada" runat="server" /><asp:Label ID="lblEstudioArea" runat="server" Visible="false" Text='<%# Eval("idEstudioArea") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="&gt;" CausesValidation="false" />
<asp:Label ID="lblMensajeSeleccionado" runat="server" Visible="false" />
<asp:Button ID="btnSelTodos" runat="server" Text="&gt;&gt;" CausesValidation="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Button ID="btndesSelUno" runat="server" Text="&lt;" CausesValidation="false" />
<asp:Label ID="lblMensajeBorradoTodos" runat="server" Visible="false" />
<asp:Button ID="btndesSelTodos" runat="server" Text="&lt;&lt;" CausesValidation="false" />
<asp:Label ID="lblAreasSeleccionados" runat="server" Text="Áreas seleccionadas" />
<asp:GridView ID="gvListaAreasOrganizacionales" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkDeseleccion" runat="server" /><asp:Label ID="lblIdArea" runat="server" Visible="false" Text='<%# Eval("idArea") %>' /><asp:Label ID="lblEstudioArea" runat="server" Visible="false" Text='<%# Eval("idEstudioArea") %>' /><asp:Label ID="lblTieneoficinaPrueba" runat="server" Visible="false" Text='<%# Eval("oficinaSeleccionPruebas") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblOficinas %>"><ItemTemplate><asp:CheckBox ID="ChkSeleccionarOficinas" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAsignar" runat="server" CommandName="ASIGNAR" CommandArgument='<%# Eval("idArea") %>' CausesValidation="false" Text="<%$ Resources:Idioma, AsignaOficina %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas" CausesValidation="false" />
</asp:View>
<asp:View ID="vwSitiosSeleccionados" runat="server">
<asp:Label ID="lblSitiosseleccionados" runat="server" Text="Sitios seleccionados" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idSitio" HeaderText="Id" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:BoundField DataField="nombreOficina" HeaderText="Oficina" />
<asp:BoundField DataField="nombreZona" HeaderText="Zona" />
<asp:BoundField DataField="nombresitio" HeaderText="<%$ Resources:Idioma, SitioPrueba %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
