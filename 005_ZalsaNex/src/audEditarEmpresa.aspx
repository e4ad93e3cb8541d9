<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audEditarEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdMetodo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresaa" runat="server" />
<asp:Label ID="lblEditarEmpresa" runat="server" Text="Editar empresa" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNombreRepetido" runat="server" Visible="false" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:TextBox ID="txtNombreEmpresa" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreEmpresa" runat="server" ControlToValidate="txtNombreEmpresa" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombre" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombre %>" />
<asp:CustomValidator ID="cvNombreEmpresa" runat="server" ControlToValidate="txtNombreEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionEmpresa" runat="server" Text="Descripcion empresa" />
<asp:TextBox ID="txtDescripcionEmpresa" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDescripcionEmpresa" runat="server" ControlToValidate="txtDescripcionEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaC" runat="server" Text="Fecha de constitución" />
<asp:TextBox ID="txtFechaC" runat="server" MaxLength="10" />
<asp:CustomValidator ID="cvValidadorFecha" runat="server" ControlToValidate="txtFechaC" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFormatoFecha" runat="server" Text="dd/mm/aaaa" Visible="false" />
<asp:Label ID="lblDireccion" runat="server" Text="Direccion" />
<asp:TextBox ID="txtDireccion" runat="server" MaxLength="100" />
<asp:Label ID="lblTelefono" runat="server" Text="<%$ Resources:Idioma, lblTelefono %>" />
<asp:TextBox ID="txtTelefono" runat="server" MaxLength="50" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:Label ID="lblContacto" runat="server" Text="<%$ Resources:Idioma, lblContacto %>" />
<asp:TextBox ID="txtContacto" runat="server" MaxLength="100" />
<asp:Label ID="lblTipoE" runat="server" Text="Tipo de empresa" />
<asp:DropDownList ID="drpTipoE" runat="server" />
<asp:Label ID="lblSectorE" runat="server" Text="Sector económico" />
<asp:DropDownList ID="drpSectorE" runat="server" />
<asp:RequiredFieldValidator ID="rvfTipoE" runat="server" ControlToValidate="drpTipoE" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvSectorE" runat="server" ControlToValidate="drpSectorE" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
</asp:Content>
