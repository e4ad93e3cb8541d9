<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarEscenario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdTipoEscenario" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoEscenarios" runat="server" Text="Mantenimiento escenarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblDescripcionEscenario" runat="server" Text="Descripcion escenario" />
<asp:TextBox ID="txtDescripcionEscenario" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionEscenario" runat="server" ControlToValidate="txtDescripcionEscenario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionEscenario" runat="server" ControlToValidate="txtDescripcionEscenario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleEscenario" runat="server" Text="Detalle escenario" />
<asp:TextBox ID="txtDetalleEscenario" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleEscenario" runat="server" ControlToValidate="txtDetalleEscenario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleEscenario" runat="server" ControlToValidate="txtDetalleEscenario" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarEscenario" runat="server" Text="Agregar escenario" />
<asp:Button ID="btnAdicionarOtroEscenario" runat="server" Text="Adicionar otro escenario" />
</asp:Content>
