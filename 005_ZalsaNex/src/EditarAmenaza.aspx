<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblFecha" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoAmenaza" runat="server" Text="Amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" MaxLength="100" />
<asp:CustomValidator ID="cvDescripcionAmenaza" runat="server" ControlToValidate="txtDescripcionAmenaza" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvDescripcionAmenaza" runat="server" ControlToValidate="txtDescripcionAmenaza" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:Label ID="lblDetalleAmenaza" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleAmenaza" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleAmenaza" runat="server" ControlToValidate="txtDetalleAmenaza" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDetalleAmenaza" runat="server" ControlToValidate="txtDetalleAmenaza" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEvento" runat="server" Text="<%$ Resources:Idioma, lblEvento %>" />
<asp:RadioButtonList ID="rblEvento" runat="server"><asp:ListItem Value="1">Sí</asp:ListItem><asp:ListItem Value="0">No</asp:ListItem></asp:RadioButtonList>
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarAmenaza" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtraAmenaza" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
