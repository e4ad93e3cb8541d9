<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFrecuenciaAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFrecuencia" runat="server" Visible="false" />
<asp:Label ID="lblIdProbabilidad" runat="server" Visible="false" />
<asp:Label ID="lblIdDescripcion" runat="server" Visible="false" />
<asp:Label ID="lblIdMetodo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblEditarFrecuenciaOcurrecncia" runat="server" Text="Editar frecuencia de ocurrencia" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExitoFrecuencia" runat="server" Visible="false" />
<asp:Label ID="lblMetodo" runat="server" Text="Método" />
<asp:Label ID="lblMetodoE" runat="server" />
<asp:Label ID="lblProb" runat="server" Text="<%$ Resources:Idioma, lblProbabilidad %>" />
<asp:Label ID="lblProbabilidad" runat="server" />
<asp:Label ID="lblNumeroVeces" runat="server" Text="Número de veces al año" />
<asp:TextBox ID="txtNumeroVeces" runat="server" MaxLength="10" />
<asp:RequiredFieldValidator ID="rfvNumeroVeces" runat="server" ControlToValidate="txtNumeroVeces" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionVecesAno" runat="server" Text="<%$ Resources:Idioma, lblValidacionVecesAno %>" />
<asp:CustomValidator ID="cvNumeroVeces" runat="server" ControlToValidate="txtNumeroVeces" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombre" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombre %>" />
<asp:CustomValidator ID="cvDescripcion" runat="server" ControlToValidate="txtDescripcion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
</asp:Content>
