<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCargo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCargo" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdEstudioAreaControl" runat="server" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoCargo" runat="server" Text="Mantenimiento cargo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpArea" runat="server" />
<asp:Label ID="lblNombreArea" runat="server" Text="Nombre area" />
<asp:RequiredFieldValidator ID="rfvArea" runat="server" ControlToValidate="drpArea" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionArea" runat="server" Text="<%$ Resources:Idioma, lblSeleccionArea %>" />
<asp:Label ID="lblnombreCargo" runat="server" Text="Nombre cargo" />
<asp:TextBox ID="txtNombreCargo" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreCargo" runat="server" ControlToValidate="txtNombreCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreCargo" runat="server" ControlToValidate="txtNombreCargo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionCargo" runat="server" Text="Descripcion cargo" />
<asp:TextBox ID="txtDescripcionCargo" runat="server" />
<asp:CustomValidator ID="cvDescripcionCargo" runat="server" ControlToValidate="txtDescripcionCargo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:TextBox ID="txtCodigo" runat="server" />
<asp:CustomValidator ID="cvCodigo" runat="server" ControlToValidate="txtCodigo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAgregarCargo" runat="server" Text="Agregar cargo" />
<asp:Button ID="btnAdicionarOtroCargo" runat="server" Text="Adicionar otro cargo" />
</asp:Content>
