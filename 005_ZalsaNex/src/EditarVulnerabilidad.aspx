<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarVulnerabilidad" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdVulnerabilidad" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEditarVulnerabilidades" runat="server" Text="Editar vulnerabilidades" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblDescripcionVulnerabilidad" runat="server" Text="Descripcion vulnerabilidad" />
<asp:TextBox ID="txtDescripcionVulnerabilidad" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionVulnerabilidad" runat="server" ControlToValidate="txtDescripcionVulnerabilidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionVulnerabilidad" runat="server" ControlToValidate="txtDescripcionVulnerabilidad" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleVulnerabilidad" runat="server" Text="Detalle vulnerabilidad" />
<asp:TextBox ID="txtDetalleVulnerabilidad" runat="server" />
<asp:CustomValidator ID="cvDetalleVulnerabilidad" runat="server" ControlToValidate="txtDetalleVulnerabilidad" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnAdicionarOtraVulnerabilidad" runat="server" Text="Adicionar otra vulnerabilidad" />
</asp:Content>
