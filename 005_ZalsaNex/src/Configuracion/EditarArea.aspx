<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarArea" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoAreas" runat="server" Text="Mantenimiento areas" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblTipoArea" runat="server" Text="<%$ Resources:Idioma, lblTipoArea %>" />
<asp:RadioButtonList ID="rblTipoArea" runat="server" />
<asp:Label ID="lblTipoAreaNombre" runat="server" Text="Tipo area nombre" />
<asp:RequiredFieldValidator ID="rfvTipoArea" runat="server" ControlToValidate="rblTipoArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionTipoArea" runat="server" Text="Seleccion tipo area" />
<asp:Label ID="lblnombreArea" runat="server" Text="Nombre area" />
<asp:TextBox ID="txtNombreArea" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreArea" runat="server" ControlToValidate="txtNombreArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreArea" runat="server" ControlToValidate="txtNombreArea" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionArea" runat="server" Text="Descripcion area" />
<asp:TextBox ID="txtDescripcionArea" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionArea" runat="server" ControlToValidate="txtDescripcionArea" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDescripcionArea" runat="server" ControlToValidate="txtDescripcionArea" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<table runat="server">
<tr id="trSeleccion" runat="server"><td>
<asp:Label ID="lblSeleccionTieneOficinas" runat="server" Text="Seleccion tiene oficinas" />
<asp:RadioButtonList ID="rblTieneOficinas" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTieneOficina" runat="server" Text="Tiene oficina" />
<asp:Label ID="lblTieneOficinas" runat="server" Text="Tiene oficinas" />
<asp:RequiredFieldValidator ID="rfvSeleccionTieneOficina" runat="server" ControlToValidate="rblTieneOficinas" ErrorMessage="*" Display="Dynamic" />
</td></tr>
<tr id="trZona" runat="server"><td>
<asp:Label ID="lblZona" runat="server" Text="Zona" />
<asp:DropDownList ID="drpZona" runat="server" />
<asp:RequiredFieldValidator ID="rfvSeleccionZona" runat="server" ControlToValidate="drpZona" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarArea" runat="server" Text="Agregar area" />
<asp:Button ID="btnAdicionarOtraArea" runat="server" Text="Adicionar otra area" />
</td></tr>
</table>
</asp:Content>
