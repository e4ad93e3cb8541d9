<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarModeloRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdModRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoModRiesgo" runat="server" Text="Modelo de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNombreModelo" runat="server" Text="Nombre del modelo" />
<asp:TextBox ID="txtNombreModelo" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreModelo" runat="server" ControlToValidate="txtNombreModelo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvNombreModelo" runat="server" ControlToValidate="txtNombreModelo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionModelo" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionModelo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcionModelo" runat="server" ControlToValidate="txtDescripcionModelo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDescripcionModelo" runat="server" ControlToValidate="txtDescripcionModelo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarModelo" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroModelo" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
