<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarMacroproceso" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdMacroproceso" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoMacroproceso" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblDeficionMacroprocesos" runat="server" Text="Definición de macroprocesos" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcionMacroproceso" runat="server" Text="Macroproceso" />
<asp:TextBox ID="txtDescripcionMacroproceso" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcionMacroproceso" runat="server" ControlToValidate="txtDescripcionMacroproceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreMacroproceso" runat="server" ControlToValidate="txtDescripcionMacroproceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleMacroproceso" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleMacroproceso" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDetalleMacroproceso" runat="server" ControlToValidate="txtDetalleMacroproceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvDetalleMacroproceso" runat="server" ControlToValidate="txtDetalleMacroproceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:Label ID="lblObjetivo" runat="server" Text="Objetivo" />
<asp:TextBox ID="txtObjetivo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvObjetivo" runat="server" ControlToValidate="txtObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblResponsable" runat="server" Text="<%$ Resources:Idioma, lblResponsable %>" />
<asp:TextBox ID="txtResponsable" runat="server" MaxLength="100" />
<asp:CustomValidator ID="cvResponsable" runat="server" ControlToValidate="txtResponsable" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarMacroproceso" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroMacro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
</asp:Content>
