<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RelacionAmenazasRiesgosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Relación de amenazas con el riesgo" />
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblNombreCategoria" runat="server" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblAmenazasElegibles" runat="server" Text="Amenazas elegibles" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaAmenazasRiesgo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSeleccion" runat="server" Text='<%# Eval("seleccion") %>' Visible="false" /><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' Visible="false" /><asp:CheckBox ID="chkSeleccionarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarAmenaza_CheckedChanged" /><asp:Label ID="lblIdRiesgoAmenaza" runat="server" Text='<%# Eval("idRiesgoAmenaza") %>' Visible="false" /><asp:Label ID="lblIdEstudioCategoria" runat="server" Text='<%# Eval("idEstudioCategoria") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idAmenaza" HeaderText="Código" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Categoría" />
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" ReadOnly="true" TextMode="MultiLine" />
<asp:Button ID="btnAsignarAmenazaTodas" runat="server" Text="Asignar todas" />
<asp:Button ID="btnAsignarAmenaza" runat="server" Text="Asignar" />
<asp:Button ID="btnDesasignarAmenaza" runat="server" Text="Quitar" />
<asp:Button ID="btnDesasignarAmenazaTodas" runat="server" Text="Quitar todas" />
<asp:Label ID="lblAmenazasSeleccionadas" runat="server" Text="Amenazas seleccionadas" />
<asp:Label ID="lblNoAmenaza" runat="server" Visible="false" />
<asp:GridView ID="gvCategoriaAmenazaEstudio" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' Visible="false" /><asp:Label ID="lblIdRiesgoAmenaza" runat="server" Text='<%# Eval("idRiesgoAmenaza") %>' Visible="false" /><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkDesmarcarAmenaza_CheckedChanged" /><asp:Label ID="lblIdRiesgoAmenazaEstudio" runat="server" Text='<%# Eval("idRiesgoAmenazaEstudio") %>' Visible="false" /><asp:Label ID="lblIdEstudioCategoria" runat="server" Text='<%# Eval("idEstudioCategoria") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idAmenaza" HeaderText="Código" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoAmenazas" runat="server" />
<asp:Button ID="btnMantenimientoRelaciones" runat="server" />
</asp:Content>
