<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarObjetivoControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdObjetivo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblEditarObjControl" runat="server" Text="Objetivo de control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblObjetivo" runat="server" Text="Objetivo" />
<asp:TextBox ID="txtObjetivo" runat="server" MaxLength="100" />
<asp:CustomValidator ID="cvObjetivo" runat="server" ControlToValidate="txtObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtObjetivo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripción obligatoria" />
<asp:Label ID="lblDetalleObjetivo" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleObjetivo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleObjetivo" runat="server" ControlToValidate="txtDetalleObjetivo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDetalleObjetivo" runat="server" ControlToValidate="txtDetalleObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Label ID="lblModelo" runat="server" Text="Modelo" />
<asp:DropDownList ID="drpModelo" runat="server" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" CausesValidation="false" />
<asp:Button ID="btnAdicionarOtroObjetivo" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
</asp:Content>
