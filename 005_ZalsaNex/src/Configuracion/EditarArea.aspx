<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarArea" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoAreas" runat="server" Text="Área organizacional" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoArea" runat="server" Text="<%$ Resources:Idioma, lblTipoArea %>" />
<asp:RadioButtonList ID="rblTipoArea" runat="server"><asp:ListItem Value="True">Interna</asp:ListItem><asp:ListItem Value="False">Externa</asp:ListItem></asp:RadioButtonList>
<asp:Label ID="lblTipoAreaNombre" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvTipoArea" runat="server" ControlToValidate="rblTipoArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionTipoArea" runat="server" Text="Seleccione el tipo de área" />
<asp:Label ID="lblnombreArea" runat="server" Text="Nombre del área" />
<asp:TextBox ID="txtNombreArea" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreArea" runat="server" ControlToValidate="txtNombreArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreArea" runat="server" ControlToValidate="txtNombreArea" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionArea" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionArea" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcionArea" runat="server" ControlToValidate="txtDescripcionArea" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvDescripcionArea" runat="server" ControlToValidate="txtDescripcionArea" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<table>
<tr id="trSeleccion" runat="server"><td>
<asp:Label ID="lblSeleccionTieneOficinas" runat="server" Text="¿Tiene oficinas?" />
<asp:RadioButtonList ID="rblTieneOficinas" runat="server" AutoPostBack="true" CausesValidation="false"><asp:ListItem Value="True">Sí</asp:ListItem><asp:ListItem Value="False">No</asp:ListItem></asp:RadioButtonList>
<asp:Label ID="lblTieneOficina" runat="server" Text="El área tiene oficinas" Visible="false" />
<asp:Label ID="lblTieneOficinas" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvSeleccionTieneOficina" runat="server" ControlToValidate="rblTieneOficinas" ErrorMessage="*" Display="Dynamic" />
</td></tr>
<tr id="trZona" runat="server"><td>
<asp:Label ID="lblZona" runat="server" Text="Zona" />
<asp:DropDownList ID="drpZona" runat="server" />
<asp:RequiredFieldValidator ID="rfvSeleccionZona" runat="server" ControlToValidate="drpZona" ErrorMessage="*" Display="Dynamic" Enabled="false" />
</td></tr>
</table>
<asp:Button ID="btnAgregarArea" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtraArea" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
