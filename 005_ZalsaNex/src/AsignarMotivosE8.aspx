<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarMotivosE8" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblidFechaCorte" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblFechadeCorte" runat="server" Text="Fechade corte" />
<asp:Label ID="lblEscenariodeRiesgooSitio" runat="server" Text="Escenariode riesgoo sitio" />
<asp:Label ID="lblRecomendacion" runat="server" Text="<%$ Resources:Idioma, lblRecomendacion %>" />
<asp:Label ID="lblFechaCompromiso" runat="server" Text="<%$ Resources:Idioma, lblFechaCompromiso %>" />
<asp:Label ID="lblEstadoAtencion" runat="server" Text="Estado atencion" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione motivo" />
<asp:Label ID="lblMotivoAsterisco" runat="server" Text="Motivo asterisco" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoMotivosseleccionados" runat="server" Text="No motivosseleccionados" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Text="No motivos" />
<asp:Label ID="lblcomentarioAuditor" runat="server" Text="Comentario auditor" />
<asp:Label ID="lblMotivoAsterisco0" runat="server" Text="Motivo asterisco" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtopinionAuditorobliga" runat="server" Text="Txtopinion auditorobliga" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="Mantenimiento motivos" />
</asp:Content>
