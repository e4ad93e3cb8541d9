<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFrecuenciaEjecucionControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdFrecuenciaAplicacion" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblMantenimientoFrecuenciaAplicacion" runat="server" Text="Frecuencia de aplicación de controles" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNombreFrecuenciaAplicacion" runat="server" Text="Nombre de la frecuencia" />
<asp:TextBox ID="txtNombreFrecuenciaAplicacion" runat="server" MaxLength="100" />
<asp:CustomValidator ID="cvNombreFrecuenciaAplicacion" runat="server" ControlToValidate="txtNombreFrecuenciaAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvFrecuenciaAplicacion" runat="server" ControlToValidate="txtNombreFrecuenciaAplicacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacion" runat="server" Text="* Campo obligatorio" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
