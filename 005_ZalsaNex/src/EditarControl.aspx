<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdControl" runat="server" Visible="false" />
<asp:Label ID="lblFecha" runat="server" Visible="false" />
<asp:Label ID="lblIdAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblPasoCuatroUno" runat="server" Visible="false" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" Visible="false" />
<asp:Label ID="lblMensajeCambio" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblEditarControl" runat="server" Text="Control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblControlExisteevaluado" runat="server" Visible="false" />
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:TextBox ID="txtControl" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripción obligatoria" />
<asp:CustomValidator ID="cvDescripcionControl" runat="server" ControlToValidate="txtControl" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDescripcion" runat="server" Text="Máximo 100 caracteres" />
<asp:Label ID="lblDetalleControl" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleControl" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleControl" runat="server" ControlToValidate="txtDetalleControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleControl" runat="server" ControlToValidate="txtDetalleControl" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Label ID="lblTipoControl" runat="server" Text="<%$ Resources:Idioma, lblTipoControl %>" />
<asp:DropDownList ID="drpTipoControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoControl" runat="server" ControlToValidate="drpTipoControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTipoControlObligatorio" runat="server" Text="Tipo obligatorio" />
<asp:Label ID="lblClaseControl" runat="server" Text="<%$ Resources:Idioma, lblClaseControl %>" />
<asp:DropDownList ID="drpClaseControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvClaseControl" runat="server" ControlToValidate="drpClaseControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblClasControl" runat="server" Text="Clase obligatoria" />
<asp:Label ID="lblEfectividad" runat="server" Text="<%$ Resources:Idioma, lblEfectividadControl %>" />
<asp:DropDownList ID="drpEfectividadControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvEfectividadControl" runat="server" ControlToValidate="drpEfectividadControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEfectividadObligatorio" runat="server" Text="Efectividad obligatoria" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:Button ID="btnAgregarControl" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroControl" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
</asp:Content>
