<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarAgenteGenerador" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdAgente" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEditarAgenteGenerador" runat="server" Text="Agente generador" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoAgente" runat="server" Text="<%$ Resources:Idioma, lblTipoAgente %>" />
<asp:RadioButtonList ID="rbtnTipoAgente" runat="server"><asp:ListItem Value="True">Interno</asp:ListItem><asp:ListItem Value="False">Externo</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoAGente" runat="server" ControlToValidate="rbtnTipoAgente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionTipoAgente" runat="server" Text="Seleccione el tipo de agente" />
<asp:Label ID="lblAgente" runat="server" Text="Agente" />
<asp:TextBox ID="txtAgente" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtAgente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvAgente" runat="server" ControlToValidate="txtAgente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionAgente" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionAgente" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDetalleAgente" runat="server" ControlToValidate="txtDescripcionAgente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroAgente" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
<asp:Button ID="btnSegmentos" runat="server" Text="Segmentos" CausesValidation="false" />
</asp:Content>
