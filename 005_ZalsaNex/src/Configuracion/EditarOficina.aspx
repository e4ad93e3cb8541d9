<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarOficina" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdOficina" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdAcciontratamiento" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoOficina" runat="server" Text="Oficina" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblNombreArea" runat="server" />
<asp:Label ID="lblnombreOficina" runat="server" Text="Nombre de la oficina" />
<asp:TextBox ID="txtNombreOficina" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreOficina" runat="server" ControlToValidate="txtNombreOficina" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreOficina" runat="server" ControlToValidate="txtNombreOficina" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionOficina" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionOficina" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcionOficina" runat="server" ControlToValidate="txtDescripcionOficina" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionOficina" runat="server" ControlToValidate="txtDescripcionOficina" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblZona" runat="server" Text="Zona" />
<asp:DropDownList ID="drpZona" runat="server" />
<asp:RequiredFieldValidator ID="rfvZona" runat="server" ControlToValidate="drpZona" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnMantenimientoZonas" runat="server" Text="Zonas" CausesValidation="false" />
<asp:Button ID="btnAgregarOficina" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtraOficina" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
