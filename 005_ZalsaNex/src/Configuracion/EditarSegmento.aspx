<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarSegmento" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdAgente" runat="server" Visible="false" />
<asp:Label ID="lblIdSegmento" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEditarSegmento" runat="server" Text="Segmento" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblAgenteG" runat="server" Text="Agente generador" />
<asp:Label ID="lblNombreAgente" runat="server" />
<asp:Label ID="lblSegmento" runat="server" Text="<%$ Resources:Idioma, lblSegmento %>" />
<asp:TextBox ID="txtSegmento" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtSegmento" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvSegmento" runat="server" ControlToValidate="txtSegmento" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionSegmento" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionSegmento" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDetalleSegmento" runat="server" ControlToValidate="txtDescripcionSegmento" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroSegmento" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
</asp:Content>
