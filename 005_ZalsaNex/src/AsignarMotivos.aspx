<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsignarMotivos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:Label ID="lblSitioPrueba" runat="server" />
<asp:Label ID="lblTecnicaAuditoria" runat="server" />
<asp:Label ID="lblControl" runat="server" />
<asp:Label ID="lblRespuesta" runat="server" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione los motivos del incumplimiento" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoMotivosseleccionados" runat="server" Visible="false" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" Visible="false" Text='<%# Eval("motivoSeleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idMotivoIoNC" HeaderText="Id" />
<asp:BoundField DataField="Motivo" HeaderText="Motivo" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Visible="false" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
</asp:Content>
