<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarModeloRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCategoria" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdModRiesgo" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoModRiesgo" runat="server" Text="Mantenimiento mod riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreModelo" runat="server" Text="Nombre modelo" />
<asp:TextBox ID="txtNombreModelo" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreModelo" runat="server" ControlToValidate="txtNombreModelo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvNombreModelo" runat="server" ControlToValidate="txtNombreModelo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionModelo" runat="server" Text="Descripcion modelo" />
<asp:TextBox ID="txtDescripcionModelo" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionModelo" runat="server" ControlToValidate="txtDescripcionModelo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDescripcionModelo" runat="server" ControlToValidate="txtDescripcionModelo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarModelo" runat="server" Text="Agregar modelo" />
<asp:Button ID="btnAdicionarOtroModelo" runat="server" Text="Adicionar otro modelo" />
</asp:Content>
