<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarRespuestaFactor" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdFactorRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Respuesta del factor de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblDatos" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombre" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombre %>" />
<asp:Label ID="lblPeso" runat="server" Text="<%$ Resources:Idioma, lblPeso %>" />
<asp:TextBox ID="txtPeso" runat="server" />
<asp:RequiredFieldValidator ID="rfvPesoRta" runat="server" ControlToValidate="txtPeso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionPeso" runat="server" Text="Validacion peso" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
