<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audEditarTipoE" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdTipoE" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblAuditora" runat="server" Text="Auditora" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblMensExitoTipoE" runat="server" Text="Mens exito tipo e" />
<asp:Label ID="lblNombreTipoE" runat="server" Text="Nombre tipo e" />
<asp:TextBox ID="txtNombreTipoE" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoE" runat="server" ControlToValidate="txtNombreTipoE" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacion" runat="server" Text="Validacion" />
<asp:Button ID="btnAgregarTE" runat="server" Text="Agregar TE" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
<asp:Button ID="btnVolverTE" runat="server" Text="Volver TE" />
</asp:Content>
