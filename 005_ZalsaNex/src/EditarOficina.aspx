<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarOficina" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdOficina" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" />
<asp:Label ID="lblIdAcciontratamiento" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoOficina" runat="server" Text="Mantenimiento oficina" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblNombreArea" runat="server" Text="Nombre area" />
<asp:Label ID="lblnombreOficina" runat="server" Text="Nombre oficina" />
<asp:TextBox ID="txtNombreOficina" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreOficina" runat="server" ControlToValidate="txtNombreOficina" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvNombreOficina" runat="server" ControlToValidate="txtNombreOficina" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionOficina" runat="server" Text="Descripcion oficina" />
<asp:TextBox ID="txtDescripcionOficina" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionOficina" runat="server" ControlToValidate="txtDescripcionOficina" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionOficina" runat="server" ControlToValidate="txtDescripcionOficina" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblZona" runat="server" Text="Zona" />
<asp:DropDownList ID="drpZona" runat="server" />
<asp:RequiredFieldValidator ID="rfvZona" runat="server" ControlToValidate="drpZona" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnMantenimientoZonas" runat="server" Text="Mantenimiento zonas" />
<asp:Button ID="btnAgregarOficina" runat="server" Text="Agregar oficina" />
<asp:Button ID="btnAdicionarOtraOficina" runat="server" Text="Adicionar otra oficina" />
</asp:Content>
