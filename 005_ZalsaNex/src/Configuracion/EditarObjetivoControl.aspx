<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarObjetivoControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdObjetivo" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblEditarObjControl" runat="server" Text="Editar obj control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblObjetivo" runat="server" Text="Objetivo" />
<asp:TextBox ID="txtObjetivo" runat="server" />
<asp:CustomValidator ID="cvObjetivo" runat="server" ControlToValidate="txtObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtObjetivo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Label ID="lblDetalleObjetivo" runat="server" Text="Detalle objetivo" />
<asp:TextBox ID="txtDetalleObjetivo" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleObjetivo" runat="server" ControlToValidate="txtDetalleObjetivo" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDetalleObjetivo" runat="server" ControlToValidate="txtDetalleObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Label ID="lblModelo" runat="server" Text="Modelo" />
<asp:DropDownList ID="drpModelo" runat="server" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnAdicionarOtroObjetivo" runat="server" Text="Adicionar otro objetivo" />
</asp:Content>
