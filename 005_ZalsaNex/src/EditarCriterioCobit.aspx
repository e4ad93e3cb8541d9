<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarCriterioCobit" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdCriterio" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblMantenimientoCriterioCobit" runat="server" Text="Mantenimiento criterio cobit" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreAuditoria" runat="server" Text="Nombre auditoria" />
<asp:TextBox ID="txtNombreCriterioCobit" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreCriterioCobit" runat="server" ControlToValidate="txtNombreCriterioCobit" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lbldescripcion" runat="server" Text="Descripcion" />
<asp:TextBox ID="txtDescripcionCriterioCobit" runat="server" />
<asp:Button ID="btnAgregarCriterioCobit" runat="server" Text="Agregar criterio cobit" />
<asp:Button ID="btnAdicionarOtraCriterio" runat="server" Text="Adicionar otra criterio" />
</asp:Content>
