<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelacionObjetivosControlConEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenario" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEscenariosObjetivos" runat="server" Text="<%$ Resources:Idioma, lnkObjetivosControlEscenarios %>" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoSeleccion" runat="server" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="Un objetivo que ya cubre amenazas del escenario no se puede quitar." />
<asp:Label ID="lblEscenario" runat="server" />
<asp:Label ID="lblObjetivoElegible" runat="server" Text="Objetivos de control del escenario" />
<asp:Label ID="lblObjetivoSeleccionado" runat="server" Text="Objetivos de control elegidos en el estudio" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaEscenarioObjetivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionarObjetivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarObjetivo_CheckedChanged" /><asp:Label ID="lblIdObjetivo" runat="server" Visible="false" Text='<%# Eval("idObjetivo") %>' /><asp:Label ID="lblIdEscenarioObjetivo" runat="server" Visible="false" Text='<%# Eval("idEscenarioObjetivo") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idObjetivo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="<%$ Resources:Idioma, lblObjetivosControl %>" />
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleObjetivo" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnAsignarTodosObjetivos" runat="server" Text="Asignar todos" />
<asp:Button ID="btnAsignarObjetivo" runat="server" Text="Asignar" />
<asp:Button ID="btnDesasignarObjetivo" runat="server" Text="Quitar" />
<asp:Button ID="btnDesasignarTodosObjetivos" runat="server" Text="Quitar todos" />
<asp:GridView ID="gvListaEstudioEscenarioObjetivo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkDesmarcarObjetivo" runat="server" /><asp:Label ID="lblIdObjetivo" runat="server" Visible="false" Text='<%# Eval("idObjetivo") %>' /><asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" Visible="false" Text='<%# Eval("idEscenarioObjetivoEstudio") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idObjetivo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="<%$ Resources:Idioma, lblObjetivosControl %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoObjetivos" runat="server" Text="<%$ Resources:Idioma, lblObjetivosControl %>" CausesValidation="false" />
<asp:Button ID="btnMantenimientoRelaciones" runat="server" Text="Objetivos por escenario" CausesValidation="false" />
</asp:Content>
