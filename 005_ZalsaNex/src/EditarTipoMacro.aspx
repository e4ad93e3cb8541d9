<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarTipoMacro" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdTipoProceso" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblAdicionTipoMacro" runat="server" Text="Adicion tipo macro" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreTipoMacro" runat="server" Text="Nombre tipo macro" />
<asp:TextBox ID="txtNombreTipo" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreTipoMacro" runat="server" ControlToValidate="txtNombreTipo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreTipo" runat="server" ControlToValidate="txtNombreTipo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarTipo" runat="server" Text="Agregar tipo" />
<asp:Button ID="btnAdicionarOtroTipo" runat="server" Text="Adicionar otro tipo" />
</asp:Content>
