<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audEditarTipoE" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdTipoE" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblAuditora" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblTitulo" runat="server" Text="Tipo de entidad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblMensExitoTipoE" runat="server" Visible="false" />
<asp:Label ID="lblNombreTipoE" runat="server" Text="Nombre del tipo de entidad" />
<asp:TextBox ID="txtNombreTipoE" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvTipoE" runat="server" ControlToValidate="txtNombreTipoE" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacion" runat="server" Text="Validacion" />
<asp:Button ID="btnAgregarTE" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
<asp:Button ID="btnVolverTE" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" />
</asp:Content>
