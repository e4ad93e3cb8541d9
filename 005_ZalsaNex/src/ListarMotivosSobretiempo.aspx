<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarMotivosSobretiempo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:MultiView ID="mvOtrosRecursos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblMotivos" runat="server" Text="Motivos" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNo" runat="server" Text="<%$ Resources:Idioma, lblNo %>" />
<asp:GridView ID="gvListaMotivosSobretiempo" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnAgregarOtrosRecursos" runat="server" Text="Agregar otros recursos" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblMantenimientoMotivosSobretiempo" runat="server" Text="Mantenimiento motivos sobretiempo" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:TextBox ID="txtId" runat="server" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblPrecioUnitario" runat="server" Text="Precio unitario" />
<asp:TextBox ID="txtDetalle" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
