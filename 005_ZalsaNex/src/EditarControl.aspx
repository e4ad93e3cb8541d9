<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdControl" runat="server" />
<asp:Label ID="lblFecha" runat="server" Text="<%$ Resources:Idioma, lblFecha %>" />
<asp:Label ID="lblIdAmenaza" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblPasoCuatroUno" runat="server" Text="<%$ Resources:Idioma, lblPasoCuatroUno %>" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" />
<asp:Label ID="lblMensajeCambio" runat="server" Text="Mensaje cambio" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblEditarControl" runat="server" Text="Editar control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblControlExisteevaluado" runat="server" Text="Control existeevaluado" />
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:TextBox ID="txtControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:CustomValidator ID="cvDescripcionControl" runat="server" ControlToValidate="txtControl" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDescripcion" runat="server" Text="Maximo caracter descripcion" />
<asp:Label ID="lblDetalleControl" runat="server" Text="Detalle control" />
<asp:TextBox ID="txtDetalleControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleControl" runat="server" ControlToValidate="txtDetalleControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleControl" runat="server" ControlToValidate="txtDetalleControl" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Label ID="lblTipoControl" runat="server" Text="<%$ Resources:Idioma, lblTipoControl %>" />
<asp:DropDownList ID="drpTipoControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoControl" runat="server" ControlToValidate="drpTipoControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTipoControlObligatorio" runat="server" Text="Tipo control obligatorio" />
<asp:Label ID="lblClaseControl" runat="server" Text="<%$ Resources:Idioma, lblClaseControl %>" />
<asp:DropDownList ID="drpClaseControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvClaseControl" runat="server" ControlToValidate="drpClaseControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblClasControl" runat="server" Text="Clas control" />
<asp:Label ID="lblEfectividad" runat="server" Text="Efectividad" />
<asp:DropDownList ID="drpEfectividadControl" runat="server" />
<asp:RequiredFieldValidator ID="rfvEfectividadControl" runat="server" ControlToValidate="drpEfectividadControl" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEfectividadObligatorio" runat="server" Text="Efectividad obligatorio" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:Button ID="btnAgregarControl" runat="server" Text="Agregar control" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroControl" runat="server" Text="Adicionar otro control" />
</asp:Content>
