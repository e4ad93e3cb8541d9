<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarNotasAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblidModificar" runat="server" Visible="false" />
<asp:Label ID="lblIdNotaSupervisor" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdUsuario" runat="server" Visible="false" />
<asp:Label ID="lblPerfilUsuario" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Notas del supervisor a los auditores en este paso" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblListadoEstudiosAuditorias" runat="server" Text="Notas del auditor" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoNotasSupervisor" runat="server" Visible="false" />
<asp:Label ID="lblNoNotasAuditor" runat="server" Visible="false" />
<asp:MultiView ID="mvAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaNotasdeSupervisor" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="observacion" HeaderText="Nota" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblEstado %>">
<ItemTemplate><asp:Label ID="lblEstado" runat="server" Text='<%# Eval("estado") %>' /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idNotaAuditor") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkAnular" runat="server" CommandName="ANULAR" CommandArgument='<%# Eval("idNotaAuditor") %>' CausesValidation="false" Text="Anular" />
<asp:LinkButton ID="lnkVerEstado" runat="server" CommandName="VERRESPUESTA" CommandArgument='<%# Eval("idNotaAuditor") %>' CausesValidation="false" Text="Ver respuesta" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblPasito" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:TextBox ID="txtPaso" runat="server" ReadOnly="true" />
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:DropDownList ID="drpauditor" runat="server" />
<asp:Label ID="lblObservaciontodo" runat="server" Text="Nota" />
<asp:TextBox ID="txtObservacion" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvObservacion" runat="server" ControlToValidate="txtObservacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblonservacionObligatoria" runat="server" Text="Nota obligatoria" />
<asp:Label ID="lblComentariosDejados" runat="server" Text="Respuesta del auditor" />
<asp:TextBox ID="txtComentariosDejados" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" Visible="false" />
</asp:View>
<asp:View ID="vwNotasAuditor" runat="server">
<asp:GridView ID="gvListaNotasdeAuditor" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="observacion" HeaderText="Nota" />
<asp:BoundField DataField="fecha" HeaderText="<%$ Resources:Idioma, lblFecha %>" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="comentario" HeaderText="<%$ Resources:Idioma, lblComentario %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblEstado %>">
<ItemTemplate><asp:Label ID="lblEstado" runat="server" Text='<%# Eval("estado") %>' /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkAtender" runat="server" CommandName="ATENDER" CommandArgument='<%# Eval("idNotaAuditor") %>' CausesValidation="false" Text="Responder" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwEdicionNotasAuditor" runat="server">
<asp:Label ID="lblPasoAuditor" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:TextBox ID="txtPasoAuditor" runat="server" ReadOnly="true" />
<asp:Label ID="lblobservacionTodoAuditor" runat="server" Text="Nota del supervisor" />
<asp:TextBox ID="txtNotadeSupervisor" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rvNotaSupervisor" runat="server" ControlToValidate="txtNotadeSupervisor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNoticasupervisor" runat="server" Text="Nota obligatoria" />
<asp:Label ID="lblComentario" runat="server" Text="<%$ Resources:Idioma, lblComentario %>" />
<asp:TextBox ID="txtComentario" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvComentario" runat="server" ControlToValidate="txtComentario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCometarioObligatorio" runat="server" Text="Comentario obligatorio" />
<asp:Button ID="btnAdicionaComentario" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
