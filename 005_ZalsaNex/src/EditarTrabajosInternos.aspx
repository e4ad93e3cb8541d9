<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarTrabajosInternos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdTrabajo" runat="server" Text="<%$ Resources:Idioma, lblIdTrabajo %>" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEditarTrabajoAuditoria" runat="server" Text="Editar trabajo auditoria" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblProceso" runat="server" Text="<%$ Resources:Idioma, lblProceso %>" />
<asp:TextBox ID="txtTrabajoAuditoria" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtTrabajoAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblDetalleProceso" runat="server" Text="Detalle proceso" />
<asp:TextBox ID="txtDetalleTrabajoAuditoria" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleProceso" runat="server" ControlToValidate="txtDetalleTrabajoAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleProceso" runat="server" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Panel ID="panelproceso" runat="server" />
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:Button ID="btnMantProcesos" runat="server" Text="Mant procesos" />
<asp:RequiredFieldValidator ID="rvdrpTipoproceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblObligaTipoproceso" runat="server" Text="Obliga tipoproceso" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
</asp:Content>
