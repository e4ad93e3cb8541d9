<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarOtrosRecursos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:MultiView ID="mvOtrosRecursos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblTipoImpacto" runat="server" Text="<%$ Resources:Idioma, lblTipoImpacto %>" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoeExisteInformacion" runat="server" Text="Noe existe informacion" />
<asp:GridView ID="gvListaOtrosRecursos" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarOtrosRecursos" runat="server" Text="Agregar otros recursos" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Deficion tipo impacto" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:TextBox ID="txtId" runat="server" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:CustomValidator ID="cvdescripcion" runat="server" ControlToValidate="txtDescripcion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaConsumo" runat="server" Text="<%$ Resources:Idioma, lblFechaConsumo %>" />
<asp:TextBox ID="txtFechaConsumo" runat="server" />
<asp:Button ID="btnCalendariofechaConsumo" runat="server" Text="Calendariofecha consumo" />
<asp:Calendar ID="CalendariofechaConsumo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtFechaConsumo" runat="server" ControlToValidate="txtFechaConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaConsumo" runat="server" Text="Txt fecha consumo" />
<asp:CompareValidator ID="cvtxtFechaConsumol" runat="server" ControlToValidate="txtFechaConsumo" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblPrecioUnitario" runat="server" Text="Precio unitario" />
<asp:TextBox ID="txtprecioUnidad" runat="server" />
<asp:RegularExpressionValidator ID="rvPrecioNumerico" runat="server" ControlToValidate="txtprecioUnidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvpreciounidad" runat="server" ControlToValidate="txtprecioUnidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblrvpreciounidad" runat="server" Text="Rvpreciounidad" />
<asp:Label ID="lblCantidad" runat="server" Text="<%$ Resources:Idioma, lblCantidad %>" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RegularExpressionValidator ID="rvCantidadNumerica" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvCantidad" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRvCantidad" runat="server" Text="Rv cantidad" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroImpacto" runat="server" Text="Adicionar otro impacto" />
</asp:View>
</asp:MultiView>
</asp:Content>
