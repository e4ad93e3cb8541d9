<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarVulnerabilidad" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdVulnerabilidad" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEditarVulnerabilidades" runat="server" Text="Vulnerabilidad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcionVulnerabilidad" runat="server" Text="Vulnerabilidad" />
<asp:TextBox ID="txtDescripcionVulnerabilidad" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcionVulnerabilidad" runat="server" ControlToValidate="txtDescripcionVulnerabilidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionVulnerabilidad" runat="server" ControlToValidate="txtDescripcionVulnerabilidad" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleVulnerabilidad" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleVulnerabilidad" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDetalleVulnerabilidad" runat="server" ControlToValidate="txtDetalleVulnerabilidad" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtraVulnerabilidad" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
