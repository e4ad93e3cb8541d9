<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelacionObjetivosControlConEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEscenariosObjetivos" runat="server" Text="Escenarios objetivos" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblObjetivoElegible" runat="server" Text="Objetivo elegible" />
<asp:Label ID="lblObjetivoSeleccionado" runat="server" Text="Objetivo seleccionado" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:GridView ID="gvListaEscenarioObjetivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdObjetivo" runat="server" /><asp:Label ID="lblIdEscenarioObjetivo" runat="server" /><asp:CheckBox ID="chkSeleccionarObjetivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarObjetivo_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleObjetivo" runat="server" />
<asp:Button ID="btnAsignarTodosObjetivos" runat="server" Text="Asignar todos objetivos" />
<asp:Button ID="btnAsignarObjetivo" runat="server" Text="Asignar objetivo" />
<asp:Button ID="btnDesasignarObjetivo" runat="server" Text="Desasignar objetivo" />
<asp:Button ID="btnDesasignarTodosObjetivos" runat="server" Text="Desasignar todos objetivos" />
<asp:GridView ID="gvListaEstudioEscenarioObjetivo" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdObjetivo" runat="server" /><asp:CheckBox ID="chkDesmarcarObjetivo" runat="server" /><asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoObjetivos" runat="server" Text="Mantenimiento objetivos" />
<asp:Button ID="btnMantenimientoRelaciones" runat="server" Text="Mantenimiento relaciones" />
</asp:Content>
