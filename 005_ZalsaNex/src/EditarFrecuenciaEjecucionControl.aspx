<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFrecuenciaEjecucionControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdFrecuenciaAplicacion" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblMantenimientoFrecuenciaAplicacion" runat="server" Text="Mantenimiento frecuencia aplicacion" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreFrecuenciaAplicacion" runat="server" Text="Nombre frecuencia aplicacion" />
<asp:TextBox ID="txtNombreFrecuenciaAplicacion" runat="server" />
<asp:CustomValidator ID="cvNombreFrecuenciaAplicacion" runat="server" ControlToValidate="txtNombreFrecuenciaAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvFrecuenciaAplicacion" runat="server" ControlToValidate="txtNombreFrecuenciaAplicacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacion" runat="server" Text="Validacion" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
