<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAuditoriasE1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMsgCopiaAuditoria" runat="server" Text="Copiar una auditoría existente" />
<asp:Label ID="lblMsgCopiaEstudio" runat="server" Text="Crear la auditoría desde un estudio" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoEstudiosAuditorias" runat="server" Text="Auditorías" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:MultiView ID="mvAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaEstudios" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" CausesValidation="false" />
<asp:BoundField DataField="idEstudio" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreEstudio" HeaderText="Auditoría" />
<asp:BoundField DataField="nombreAuditoria" HeaderText="Tipo" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEstudio") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" Visible="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo" Text="Código" /><asp:ListItem Value="descripcion" Text="Nombre" /></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnAgregarEstudio" runat="server" Text="Agregar auditoría" CausesValidation="false" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnEnvioRecordatorios" runat="server" Text="<%$ Resources:Idioma, btnEnvioRecordatorios %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblNoModifica" runat="server" Text="El tipo no cambia cuando la auditoría ya tiene objetivos" />
<asp:Label ID="lblTipoEstudio" runat="server" Text="<%$ Resources:Idioma, lblTipoEstudio %>" />
<asp:RadioButtonList ID="rbtnTipoEstudio" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:TextBox ID="txtEstudio" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtEstudio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:Button ID="btnMantenimientoProceso" runat="server" Text="<%$ Resources:Idioma, btnMantenimientoProceso %>" CausesValidation="false" />
<asp:RequiredFieldValidator ID="rfvTipoProceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
<asp:Button ID="btnCargar" runat="server" Text="Cargar del plan anual" CausesValidation="false" />
<asp:Button ID="btnCopiar" runat="server" Text="Copiar de otra auditoría" />
<asp:Button ID="btnDuplicar" runat="server" Text="Crear desde un estudio" CausesValidation="false" />
</asp:View>
<asp:View ID="vwTrabajo" runat="server">
<asp:Label ID="lblTrabajoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTrabajoAuditoria %>" />
<asp:Label ID="lblFaltaAuditoria" runat="server" Text="Elija una auditoría" Visible="false" />
<asp:GridView ID="gvTrabajoAuditoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkElegir" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="annoFiscal" HeaderText="Año" />
<asp:BoundField DataField="idTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="Auditoría" />
<asp:BoundField DataField="iniciada" HeaderText="Iniciada" />
</Columns>
</asp:GridView>
<asp:Button ID="btnInsertar" runat="server" Text="Insertar" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEstudio" runat="server">
<asp:Label ID="lblCopiaEstudio" runat="server" Text="Estudios de la empresa" />
<asp:GridView ID="gvEstudio" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" CausesValidation="false" />
<asp:BoundField DataField="idEstudio" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreEstudio" HeaderText="Estudio" />
</Columns>
</asp:GridView>
<asp:Button ID="btnAdicionaEstudio" runat="server" Text="Crear auditoría" CausesValidation="false" />
</asp:View>
<asp:View ID="vwCopia" runat="server">
<asp:Label ID="lblErrorCopia" runat="server" />
<asp:Label ID="lblNoHayAuditoria" runat="server" Text="No hay auditorías del mismo tipo y proceso" Visible="false" />
<asp:GridView ID="gvCopia" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" CausesValidation="false" />
<asp:BoundField DataField="idEstudio" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreEstudio" HeaderText="Auditoría" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNuevoNombre" runat="server" Text="<%$ Resources:Idioma, lblNuevoNombre %>" />
<asp:TextBox ID="txtNuevoNombre" runat="server" />
<asp:RequiredFieldValidator ID="rfvNuevoNombre" runat="server" ControlToValidate="txtNuevoNombre" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnCopia" runat="server" Text="Copiar" />
</asp:View>
</asp:MultiView>
</asp:Content>
