<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCostoControles" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFactorCostoControl" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Text="Costo de los controles" />
<asp:Label ID="lblNombreE" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNomEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblMantenimientoCostoControles" runat="server" Text="Editar rango de costo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblCosto" runat="server" Text="<%$ Resources:Idioma, lblCosto %>" />
<asp:Label ID="lblSignificadoCosto" runat="server" />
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
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" Visible="false" />
</asp:Content>
