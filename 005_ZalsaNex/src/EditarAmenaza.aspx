<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdAmenaza" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblFecha" runat="server" Text="<%$ Resources:Idioma, lblFecha %>" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoAmenaza" runat="server" Text="Mantenimiento amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" />
<asp:CustomValidator ID="cvDescripcionAmenaza" runat="server" ControlToValidate="txtDescripcionAmenaza" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvDescripcionAmenaza" runat="server" ControlToValidate="txtDescripcionAmenaza" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:Label ID="lblDetalleAmenaza" runat="server" Text="Detalle amenaza" />
<asp:TextBox ID="txtDetalleAmenaza" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleAmenaza" runat="server" ControlToValidate="txtDetalleAmenaza" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDetalleAmenaza" runat="server" ControlToValidate="txtDetalleAmenaza" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEvento" runat="server" Text="<%$ Resources:Idioma, lblEvento %>" />
<asp:RadioButtonList ID="rblEvento" runat="server" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarAmenaza" runat="server" Text="Agregar amenaza" />
<asp:Button ID="btnAdicionarOtraAmenaza" runat="server" Text="Adicionar otra amenaza" />
</asp:Content>
