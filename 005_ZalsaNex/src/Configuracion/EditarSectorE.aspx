<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarSectorE" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblTitulo" runat="server" Text="<%$ Resources:TituloPasos, lblEditarSectorE %>" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblMensExitoSE" runat="server" Visible="false" />
<asp:Label ID="lblNombreSectorE" runat="server" Text="Nombre del sector" />
<asp:TextBox ID="txtNombreSectorE" runat="server" />
<asp:RequiredFieldValidator ID="rfvSectorE" runat="server" ControlToValidate="txtNombreSectorE" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarSE" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnVolverSE" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" />
</asp:Content>
