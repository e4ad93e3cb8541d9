<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarNotasAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblidModificar" runat="server" />
<asp:Label ID="lblIdNotaSupervisor" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdUsuario" runat="server" />
<asp:Label ID="lblPerfilUsuario" runat="server" Text="Perfil usuario" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblListadoEstudiosAuditorias" runat="server" Text="Listado estudios auditorias" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoNotasSupervisor" runat="server" Text="No notas supervisor" />
<asp:Label ID="lblNoNotasAuditor" runat="server" Text="No notas auditor" />
<asp:MultiView ID="mvAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaNotasdeSupervisor" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAnular" runat="server" CommandName="ANULAR" Text="Anular" /><asp:Label ID="lblEstado" runat="server" /><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" Text="Editar" /><asp:LinkButton ID="lnkVerEstado" runat="server" Text="Ver estado" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblPasito" runat="server" Text="Pasito" />
<asp:TextBox ID="txtPaso" runat="server" />
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:DropDownList ID="drpauditor" runat="server" />
<asp:Label ID="lblObservaciontodo" runat="server" Text="Observaciontodo" />
<asp:TextBox ID="txtObservacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvObservacion" runat="server" ControlToValidate="txtObservacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblonservacionObligatoria" runat="server" Text="Onservacion obligatoria" />
<asp:Label ID="lblComentariosDejados" runat="server" Text="Comentarios dejados" />
<asp:TextBox ID="txtComentariosDejados" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
</asp:View>
<asp:View ID="vwNotasAuditor" runat="server">
<asp:GridView ID="gvListaNotasdeAuditor" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblEstado" runat="server" /><asp:LinkButton ID="lnkAtender" runat="server" CommandName="ATENDER" Text="Atender" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwEdicionNotasAuditor" runat="server">
<asp:Label ID="lblPasoAuditor" runat="server" Text="Paso auditor" />
<asp:TextBox ID="txtPasoAuditor" runat="server" />
<asp:Label ID="lblobservacionTodoAuditor" runat="server" Text="Observacion todo auditor" />
<asp:TextBox ID="txtNotadeSupervisor" runat="server" />
<asp:RequiredFieldValidator ID="rvNotaSupervisor" runat="server" ControlToValidate="txtNotadeSupervisor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNoticasupervisor" runat="server" Text="Noticasupervisor" />
<asp:Label ID="lblComentario" runat="server" Text="<%$ Resources:Idioma, lblComentario %>" />
<asp:TextBox ID="txtComentario" runat="server" />
<asp:RequiredFieldValidator ID="rfvComentario" runat="server" ControlToValidate="txtComentario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCometarioObligatorio" runat="server" Text="Cometario obligatorio" />
<asp:Button ID="btnAdicionaComentario" runat="server" Text="Adiciona comentario" />
</asp:View>
</asp:MultiView>
</asp:Content>
