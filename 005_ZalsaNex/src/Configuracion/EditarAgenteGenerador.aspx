<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarAgenteGenerador" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdAgente" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEditarAgenteGenerador" runat="server" Text="Editar agente generador" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblTipoAgente" runat="server" Text="<%$ Resources:Idioma, lblTipoAgente %>" />
<asp:RadioButtonList ID="rbtnTipoAgente" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoAGente" runat="server" ControlToValidate="rbtnTipoAgente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionTipoAgente" runat="server" Text="Seleccion tipo agente" />
<asp:Label ID="lblAgente" runat="server" Text="Agente" />
<asp:TextBox ID="txtAgente" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombre" runat="server" ControlToValidate="txtAgente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvAgente" runat="server" ControlToValidate="txtAgente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionAgente" runat="server" Text="Descripcion agente" />
<asp:TextBox ID="txtDescripcionAgente" runat="server" />
<asp:CustomValidator ID="cvDetalleAgente" runat="server" ControlToValidate="txtDescripcionAgente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtroAgente" runat="server" Text="Adicionar otro agente" />
<asp:Button ID="btnSegmentos" runat="server" Text="Segmentos" />
</asp:Content>
