<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdModRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblProvision" runat="server" Visible="false" />
<asp:Label ID="lblSaldoProvision" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoCategoria" runat="server" Text="Categoría de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcionCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:TextBox ID="txtDescripcionCategoria" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcionCategoria" runat="server" ControlToValidate="txtDescripcionCategoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionCategoria" runat="server" ControlToValidate="txtDescripcionCategoria" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleCategoria" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleCategoria" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleCategoria" runat="server" ControlToValidate="txtDetalleCategoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleCategoria" runat="server" ControlToValidate="txtDetalleCategoria" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblModRiesgo" runat="server" Text="Modelo de riesgo" />
<asp:DropDownList ID="drpModRiesgo" runat="server" />
<asp:Label ID="lblNombreModRiesgo" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvModelo" runat="server" ControlToValidate="drpModRiesgo" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnListarModRiesgo" runat="server" Text="<%$ Resources:Idioma, btnListarModRiesgo %>" CausesValidation="false" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarCategoria" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtraCategoria" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
