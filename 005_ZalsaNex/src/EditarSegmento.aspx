<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarSegmento" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdAgente" runat="server" />
<asp:Label ID="lblIdSegmento" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEditarSegmento" runat="server" Text="Editar segmento" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblAgenteG" runat="server" Text="Agente g" />
<asp:Label ID="lblNombreAgente" runat="server" Text="<%$ Resources:Idioma, lblNombreAgente %>" />
<asp:Label ID="lblSegmento" runat="server" Text="<%$ Resources:Idioma, lblSegmento %>" />
<asp:TextBox ID="txtSegmento" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtSegmento" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvSegmento" runat="server" ControlToValidate="txtSegmento" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionSegmento" runat="server" Text="Descripcion segmento" />
<asp:TextBox ID="txtDescripcionSegmento" runat="server" />
<asp:CustomValidator ID="cvDetalleSegmento" runat="server" ControlToValidate="txtDescripcionSegmento" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroSegmento" runat="server" Text="Adicionar otro segmento" />
</asp:Content>
