<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarIncidente" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdIncidenteSeguridad" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblMantenimientoIncidente" runat="server" Text="Mantenimiento incidente" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblEstudioAmenaza" runat="server" Text="Estudio amenaza" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:Label ID="lblDescripcionIncidente" runat="server" Text="Descripcion incidente" />
<asp:TextBox ID="txtDescripcionIncidente" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionIncidente" runat="server" ControlToValidate="txtDescripcionIncidente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionIncidente" runat="server" ControlToValidate="txtDescripcionIncidente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaOcurrencia" runat="server" Text="Fecha ocurrencia" />
<asp:TextBox ID="txtFechaOcurrencia" runat="server" />
<asp:Button ID="btnFecha" runat="server" Text="Fecha" />
<asp:Calendar ID="calFecha" runat="server" />
<asp:Label ID="lblFechaNoValida" runat="server" Text="Fecha no valida" />
<asp:Button ID="btnAgregarIncidente" runat="server" Text="Agregar incidente" />
<asp:Button ID="btnAdicionarOtroIncidente" runat="server" Text="Adicionar otro incidente" />
</asp:Content>
