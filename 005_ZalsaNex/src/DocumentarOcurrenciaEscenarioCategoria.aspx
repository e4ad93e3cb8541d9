<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarOcurrenciaEscenarioCategoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenarioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoria" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblDocumentarOcurrenciaEscenarioCategoria" runat="server" Text="Ocurrencia de amenazas del escenario en la categoría de riesgo" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblEscenario" runat="server" />
<asp:Label ID="lblNombreEscenario" runat="server" />
<asp:Label ID="lblCategoria" runat="server" />
<asp:Label ID="lblDescripcionCategoria" runat="server" />
<asp:Label ID="lblPreguntaOcurencia" runat="server" />
<asp:TextBox ID="txtOcurrencia" runat="server" MaxLength="9" />
<asp:CustomValidator ID="cvOcurrencia" runat="server" ControlToValidate="txtOcurrencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" CausesValidation="false" Visible="false" />
</asp:Content>
