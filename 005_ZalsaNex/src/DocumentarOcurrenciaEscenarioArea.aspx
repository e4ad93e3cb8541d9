<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarOcurrenciaEscenarioArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<asp:Label ID="lblIdEscenarioArea" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblDocumentarOcurrenciaEscenarioArea" runat="server" Text="Documentar ocurrencia escenario area" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblNombreEscenario" runat="server" Text="Nombre escenario" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblDescripcionArea" runat="server" Text="Descripcion area" />
<asp:Label ID="lblPreguntaOcurencia" runat="server" Text="Pregunta ocurencia" />
<asp:TextBox ID="txtOcurrencia" runat="server" />
<asp:CustomValidator ID="cvOcurrencia" runat="server" ControlToValidate="txtOcurrencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
</asp:Content>
