<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarMotivos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:Label ID="lblSitioPrueba" runat="server" Text="Sitio prueba" />
<asp:Label ID="lblTecnicaAuditoria" runat="server" Text="Tecnica auditoria" />
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:Label ID="lblRespuesta" runat="server" Text="<%$ Resources:Idioma, lblRespuesta %>" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione motivo" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoMotivosseleccionados" runat="server" Text="No motivosseleccionados" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Text="No motivos" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="Mantenimiento motivos" />
</asp:Content>
