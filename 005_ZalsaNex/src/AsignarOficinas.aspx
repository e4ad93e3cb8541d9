<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarOficinas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Sitios de prueba" />
<asp:Label ID="lblAreasseleccion" runat="server" />
<asp:Label ID="lblSeleccioneOficinas" runat="server" Text="Seleccione las oficinas que serán sitios de prueba" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:GridView ID="gvListaOficinasporArea" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idOficina" HeaderText="Id" />
<asp:BoundField DataField="nombreOficina" HeaderText="Oficina" />
<asp:BoundField DataField="idZona" HeaderText="Id zona" />
<asp:BoundField DataField="nombreZona" HeaderText="Zona" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionarOficinas" runat="server" /><asp:Label ID="lblTieneoficinaPrueba" runat="server" Visible="false" Text='<%# Eval("oficinaSeleccionPruebas") %>' /><asp:Label ID="lblAreadeoficina" runat="server" Visible="false" Text='<%# Eval("idArea") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoOficinas" runat="server" Visible="false" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnMantenimientoOficinas" runat="server" Text="<%$ Resources:Idioma, lblOficinas %>" CausesValidation="false" />
</asp:Content>
