<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarRangoPerdida" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdTipoImpacto" runat="server" Visible="false" />
<asp:Label ID="lblIdRangoPerdida" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdImpacto" runat="server" Visible="false" />
<asp:Label ID="lblValorImpacto" runat="server" Visible="false" />
<asp:Label ID="lblIdMetodo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarRangoPerdida" runat="server" Text="Editar rango de pérdida" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoImpacto" runat="server" Text="<%$ Resources:Idioma, lblTipoImpacto %>" />
<asp:Label ID="lblNombreTipoImpacto" runat="server" />
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:Label ID="lblValorImpactoNombre" runat="server" />
<asp:Label ID="lblMillon" runat="server" Text="Valores en millones" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label2" runat="server" Text="Descripción obligatoria" />
<asp:CustomValidator ID="cvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValorInicial" runat="server" Text="<%$ Resources:Idioma, lblValorInicial %>" />
<asp:TextBox ID="txtValorInicial" runat="server" />
<asp:RequiredFieldValidator ID="rfvValorInicial" runat="server" ControlToValidate="txtValorInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValorInicialObligatorio" runat="server" Text="<%$ Resources:Idioma, lblValorInicialObligatorio %>" />
<asp:CustomValidator ID="cvValorInicial" runat="server" ControlToValidate="txtValorInicial" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValorFinal" runat="server" Text="<%$ Resources:Idioma, lblValorFinal %>" />
<asp:TextBox ID="txtValorFinal" runat="server" />
<asp:RequiredFieldValidator ID="rfvValorFinal" runat="server" ControlToValidate="txtValorFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label1" runat="server" Text="Valor final obligatorio" />
<asp:CustomValidator ID="cvValorFinal" runat="server" ControlToValidate="txtValorFinal" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarRango" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
