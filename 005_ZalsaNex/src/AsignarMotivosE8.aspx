<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarMotivosE8" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblidFechaCorte" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblFechadeCorte" runat="server" />
<asp:Label ID="lblEscenariodeRiesgooSitio" runat="server" />
<asp:Label ID="lblRecomendacion" runat="server" />
<asp:Label ID="lblFechaCompromiso" runat="server" />
<asp:Label ID="lblEstadoAtencion" runat="server" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione los motivos de incumplimiento" />
<asp:Label ID="lblMotivoAsterisco" runat="server" Text="*" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoMotivosseleccionados" runat="server" Visible="false" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" Visible="false" Text='<%# Eval("motivoSeleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idMotivo" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Motivo" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Visible="false" />
<asp:Label ID="lblcomentarioAuditor" runat="server" Text="Comentario del auditor" />
<asp:Label ID="lblMotivoAsterisco0" runat="server" Text="*" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" MaxLength="4000" />
<asp:RequiredFieldValidator ID="rvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtopinionAuditorobliga" runat="server" Text="* Obligatorio" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="Motivos de incumplimiento" CausesValidation="false" />
</asp:Content>
