<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarIncidente" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdIncidenteSeguridad" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMantenimientoIncidente" runat="server" Text="Incidente de seguridad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblEstudioAmenaza" runat="server" Text="Amenaza" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" />
<asp:Label ID="lblDescripcionIncidente" runat="server" Text="Descripción del incidente" />
<asp:TextBox ID="txtDescripcionIncidente" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcionIncidente" runat="server" ControlToValidate="txtDescripcionIncidente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvDescripcionIncidente" runat="server" ControlToValidate="txtDescripcionIncidente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaOcurrencia" runat="server" Text="Fecha de ocurrencia" />
<asp:TextBox ID="txtFechaOcurrencia" runat="server" />
<asp:Button ID="btnFecha" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="calFecha" runat="server" Visible="false" />
<asp:Label ID="lblFechaNoValida" runat="server" Text="Fecha no válida" Visible="false" />
<asp:Button ID="btnAgregarIncidente" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroIncidente" runat="server" Text="Adicionar otro incidente" Visible="false" CausesValidation="false" />
</asp:Content>
