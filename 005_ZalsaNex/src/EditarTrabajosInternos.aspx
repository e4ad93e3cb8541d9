<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarTrabajosInternos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdTrabajo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarTrabajoAuditoria" runat="server" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblProceso" runat="server" Text="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TextBox ID="txtTrabajoAuditoria" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtTrabajoAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="*" />
<asp:Label ID="lblDetalleProceso" runat="server" Text="Detalle" />
<asp:TextBox ID="txtDetalleTrabajoAuditoria" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleProceso" runat="server" ControlToValidate="txtDetalleTrabajoAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleProceso" runat="server" ControlToValidate="txtDetalleTrabajoAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Panel ID="panelproceso" runat="server">
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:Button ID="btnMantProcesos" runat="server" Text="Procesos" CausesValidation="false" />
<asp:RequiredFieldValidator ID="rvdrpTipoproceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblObligaTipoproceso" runat="server" Text="*" />
</asp:Panel>
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" Visible="false" CausesValidation="false" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:Content>
