<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAuditoriasE1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblMsgCopiaAuditoria" runat="server" Text="Msg copia auditoria" />
<asp:Label ID="lblMsgCopiaEstudio" runat="server" Text="Msg copia estudio" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoEstudiosAuditorias" runat="server" Text="Listado estudios auditorias" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoEstudio" runat="server" Text="No estudio" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:MultiView ID="mvAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaEstudios" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" Text="Eliminar" /><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" Text="Editar" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnAgregarEstudio" runat="server" Text="Agregar estudio" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnEnvioRecordatorios" runat="server" Text="<%$ Resources:Idioma, btnEnvioRecordatorios %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblNoModifica" runat="server" Text="No modifica" />
<asp:Label ID="lblTipoEstudio" runat="server" Text="<%$ Resources:Idioma, lblTipoEstudio %>" />
<asp:RadioButtonList ID="rbtnTipoEstudio" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:TextBox ID="txtEstudio" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtEstudio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:Button ID="btnMantenimientoProceso" runat="server" Text="<%$ Resources:Idioma, btnMantenimientoProceso %>" />
<asp:RequiredFieldValidator ID="rfvTipoProceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
<asp:Button ID="btnCargar" runat="server" Text="Cargar" />
<asp:Button ID="btnCopiar" runat="server" Text="Copiar" />
<asp:Button ID="btnDuplicar" runat="server" Text="Duplicar" />
</asp:View>
<asp:View ID="vwTrabajo" runat="server">
<asp:Label ID="lblTrabajoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTrabajoAuditoria %>" />
<asp:Label ID="lblFaltaAuditoria" runat="server" Text="Falta auditoria" />
<asp:GridView ID="gvTrabajoAuditoria" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkElegir" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnInsertar" runat="server" Text="Insertar" />
</asp:View>
<asp:View ID="vwEstudio" runat="server">
<asp:Label ID="lblCopiaEstudio" runat="server" Text="Copia estudio" />
<asp:GridView ID="gvEstudio" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnAdicionaEstudio" runat="server" Text="Adiciona estudio" />
</asp:View>
<asp:View ID="vwCopia" runat="server">
<asp:Label ID="lblErrorCopia" runat="server" Text="Error copia" />
<asp:Label ID="lblNoHayAuditoria" runat="server" Text="No hay auditoria" />
<asp:GridView ID="gvCopia" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNuevoNombre" runat="server" Text="<%$ Resources:Idioma, lblNuevoNombre %>" />
<asp:TextBox ID="txtNuevoNombre" runat="server" />
<asp:RequiredFieldValidator ID="rfvNuevoNombre" runat="server" ControlToValidate="txtNuevoNombre" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnCopia" runat="server" Text="Copia" />
</asp:View>
</asp:MultiView>
</asp:Content>
