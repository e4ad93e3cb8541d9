<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarOcurrenciaAreaCategoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEstudioCategoria" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<asp:Label ID="lblIdAreaCategoria" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdCategoria" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblDocumentarOcurrenciaAreaCategoria" runat="server" Text="Documentar ocurrencia area categoria" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblDescripcionArea" runat="server" Text="Descripcion area" />
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblNombreCategoria" runat="server" Text="Nombre categoria" />
<asp:Label ID="lblPreguntaOcurencia" runat="server" Text="Pregunta ocurencia" />
<asp:TextBox ID="txtOcurrencia" runat="server" />
<asp:CustomValidator ID="cvOcurrencia" runat="server" ControlToValidate="txtOcurrencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
</asp:Content>
