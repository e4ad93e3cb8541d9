<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarActivo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdActivo" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblMensajeCambio" runat="server" Visible="false" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMantenimientoActivos" runat="server" Text="Activo impactado" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcionActivo" runat="server" Text="Activo" />
<asp:TextBox ID="txtDescripcionActivo" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcionActivo" runat="server" ControlToValidate="txtDescripcionActivo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionActivo" runat="server" ControlToValidate="txtDescripcionActivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValor" runat="server" Text="<%$ Resources:Idioma, lblValor %>" />
<asp:TextBox ID="txtValor" runat="server" />
<asp:RequiredFieldValidator ID="rfvValor" runat="server" ControlToValidate="txtValor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValorObligatorio" runat="server" Text="<%$ Resources:Idioma, lblValorObligatorio %>" />
<asp:CustomValidator ID="cvValorActivo" runat="server" ControlToValidate="txtValor" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarActivo" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroActivo" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
