<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarMotivosSobretiempo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:MultiView ID="mvOtrosRecursos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblMotivos" runat="server" Text="Motivos de sobretiempo" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Motivos que se eligen en el avance de la auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNo" runat="server" Visible="false" />
<asp:GridView ID="gvListaMotivosSobretiempo" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="descripcion" HeaderText="Motivo" />
<asp:BoundField DataField="detalle" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idMotivo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarOtrosRecursos" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblMantenimientoMotivosSobretiempo" runat="server" Text="Motivo de sobretiempo" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:TextBox ID="txtId" runat="server" Visible="false" />
<asp:Label ID="lblDescripcion" runat="server" Text="Motivo" />
<asp:TextBox ID="txtDescripcion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Motivo obligatorio" />
<asp:Label ID="lblPrecioUnitario" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalle" runat="server" TextMode="MultiLine" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
