<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelacionObjetivosControlConAmenazas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdObjetivo" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblAmenazasObjetivos" runat="server" Text="<%$ Resources:Idioma, lnkObjetivosControlAmenazas %>" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="Marque las amenazas del escenario que el objetivo de control cubre." />
<asp:Label ID="lblNoSeleccion" runat="server" Visible="false" />
<asp:Label ID="lblObjetivo" runat="server" />
<asp:Label ID="lblAmenazasElegibles" runat="server" Text="Amenazas del escenario" />
<asp:Label ID="lblAmenazasSeleccionadas" runat="server" Text="Amenazas que el objetivo cubre" />
<asp:Label ID="lblNoExisteParaRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaEscenarioAmenazas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarAmenaza_CheckedChanged" /><asp:Label ID="lblIdAmenaza" runat="server" Visible="false" Text='<%# Eval("idAmenaza") %>' /><asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenazaEscenario") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnAsignarTodasAmenazas" runat="server" Text="Asignar todas" />
<asp:Button ID="btnAsignarAmenaza" runat="server" Text="Asignar" />
<asp:Button ID="btnDesasignarAmenaza" runat="server" Text="Quitar" />
<asp:Button ID="btnDesasignarTodasAmenazas" runat="server" Text="Quitar todas" />
<asp:GridView ID="gvListaEstudioAmenazaObjetivo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" /><asp:Label ID="lblIdAmenaza" runat="server" Visible="false" Text='<%# Eval("idAmenaza") %>' /><asp:Label ID="lblIdEstudioAmenazaObjetivo" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenazaObjetivo") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" ReadOnly="true" />
<asp:TextBox ID="txtDetalleAmenaza" runat="server" TextMode="MultiLine" ReadOnly="true" />
</asp:Content>
