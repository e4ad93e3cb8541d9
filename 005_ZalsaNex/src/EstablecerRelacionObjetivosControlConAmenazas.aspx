<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelacionObjetivosControlConAmenazas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblIdObjetivo" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblAmenazasObjetivos" runat="server" Text="Amenazas objetivos" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" />
<asp:Label ID="lblObjetivo" runat="server" Text="Objetivo" />
<asp:Label ID="lblAmenazasElegibles" runat="server" Text="Amenazas elegibles" />
<asp:Label ID="lblAmenazasSeleccionadas" runat="server" Text="Amenazas seleccionadas" />
<asp:Label ID="lblNoExisteParaRelacion" runat="server" Text="No existe para relacion" />
<asp:GridView ID="gvListaEscenarioAmenazas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" /><asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" /><asp:CheckBox ID="chkSeleccionarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarAmenaza_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAsignarTodasAmenazas" runat="server" Text="Asignar todas amenazas" />
<asp:Button ID="btnAsignarAmenaza" runat="server" Text="Asignar amenaza" />
<asp:Button ID="btnDesasignarAmenaza" runat="server" Text="Desasignar amenaza" />
<asp:Button ID="btnDesasignarTodasAmenazas" runat="server" Text="Desasignar todas amenazas" />
<asp:GridView ID="gvListaEstudioAmenazaObjetivo" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" /><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" /><asp:Label ID="lblIdEstudioAmenazaObjetivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" />
<asp:TextBox ID="txtDetalleAmenaza" runat="server" />
</asp:Content>
