<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeguimientoAuditorias" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblSeguimientoAuditorias" runat="server" Text="Seguimiento de la auditoría" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTrabajoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTrabajoAuditoria %>" />
<asp:TextBox ID="txtTrabajoAuditoria" runat="server" ReadOnly="true" />
<asp:Label ID="lblPorcentajeAvanceanterior" runat="server" Text="Porcentaje de avance anterior" />
<asp:TextBox ID="txtPorcentajeAvanceAnterior" runat="server" Text="0" ReadOnly="true" />
<asp:Label ID="lblValorEstado" runat="server" Visible="false" />
<asp:Label ID="lblPorcentajeAvancePendiente" runat="server" Text="<%$ Resources:Idioma, lblPorcentajeAvancePendiente %>" />
<asp:TextBox ID="txtPorcentajeAvancePendiente" runat="server" Text="100" ReadOnly="true" />
<asp:Label ID="lblPorcentajeAvance" runat="server" Text="<%$ Resources:Idioma, lblPorcentajeAvance %>" />
<asp:RequiredFieldValidator ID="rvtxtPorcentajeAvance" runat="server" ControlToValidate="txtPorcentajeAvance" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtPorcentajeAvance" runat="server" />
<asp:RegularExpressionValidator ID="rvporcentajesolonumero" runat="server" ControlToValidate="txtPorcentajeAvance" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:RangeValidator ID="Rangoporcentaje" runat="server" ControlToValidate="txtPorcentajeAvance" ErrorMessage="*" Display="Dynamic" Type="Integer" MinimumValue="0" MaximumValue="100" />
<asp:ValidationSummary ID="ValidacionesResumen" runat="server" />
<asp:Label ID="lblMayorPorcentaje" runat="server" Visible="false" />
<asp:Label ID="lblDescripcionAvance" runat="server" Text="<%$ Resources:Idioma, lblDescripcionAvance %>" />
<asp:TextBox ID="txtDescripcionAvance" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionAvance" runat="server" ControlToValidate="txtDescripcionAvance" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionAvance1" runat="server" Text="<%$ Resources:Idioma, lblComentarios %>" />
<asp:TextBox ID="txtComentarios" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
