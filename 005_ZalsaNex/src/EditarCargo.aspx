<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCargo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCargo" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAreaControl" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoCargo" runat="server" Text="Cargo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpArea" runat="server" />
<asp:Label ID="lblNombreArea" runat="server" />
<asp:RequiredFieldValidator ID="rfvArea" runat="server" ControlToValidate="drpArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionArea" runat="server" Text="<%$ Resources:Idioma, lblSeleccionArea %>" />
<asp:Label ID="lblnombreCargo" runat="server" Text="Nombre del cargo" />
<asp:TextBox ID="txtNombreCargo" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreCargo" runat="server" ControlToValidate="txtNombreCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreCargo" runat="server" ControlToValidate="txtNombreCargo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionCargo" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionCargo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDescripcionCargo" runat="server" ControlToValidate="txtDescripcionCargo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" MaxLength="20" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarCargo" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroCargo" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
