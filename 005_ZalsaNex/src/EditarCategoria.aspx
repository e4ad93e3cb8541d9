<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCategoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCategoria" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdModRiesgo" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblProvision" runat="server" Text="<%$ Resources:Idioma, lblProvision %>" />
<asp:Label ID="lblSaldoProvision" runat="server" Text="<%$ Resources:Idioma, lblSaldoProvision %>" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoCategoria" runat="server" Text="Mantenimiento categoria" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblDescripcionCategoria" runat="server" Text="Descripcion categoria" />
<asp:TextBox ID="txtDescripcionCategoria" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionCategoria" runat="server" ControlToValidate="txtDescripcionCategoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionCategoria" runat="server" ControlToValidate="txtDescripcionCategoria" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleCategoria" runat="server" Text="Detalle categoria" />
<asp:TextBox ID="txtDetalleCategoria" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleCategoria" runat="server" ControlToValidate="txtDetalleCategoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleCategoria" runat="server" ControlToValidate="txtDetalleCategoria" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblModRiesgo" runat="server" Text="Mod riesgo" />
<asp:DropDownList ID="drpModRiesgo" runat="server" />
<asp:Label ID="lblNombreModRiesgo" runat="server" Text="Nombre mod riesgo" />
<asp:RequiredFieldValidator ID="rfvModelo" runat="server" ControlToValidate="drpModRiesgo" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnListarModRiesgo" runat="server" Text="<%$ Resources:Idioma, btnListarModRiesgo %>" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarCategoria" runat="server" Text="Agregar categoria" />
<asp:Button ID="btnAdicionarOtraCategoria" runat="server" Text="Adicionar otra categoria" />
</asp:Content>
