<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarOtrosRecursos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:MultiView ID="mvOtrosRecursos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblTipoImpacto" runat="server" Text="Otros recursos" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoeExisteInformacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaOtrosRecursos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idCosto" HeaderText="Código" />
<asp:BoundField DataField="descripcion" HeaderText="Descripción" />
<asp:BoundField DataField="fechaconsumo" HeaderText="Fecha de consumo" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="preciounidad" HeaderText="Precio unitario" />
<asp:BoundField DataField="cantidad" HeaderText="Cantidad" />
<asp:BoundField DataField="preciototal" HeaderText="Precio total" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idCosto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idCosto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarOtrosRecursos" runat="server" Text="Agregar otros recursos" CausesValidation="false" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Otro recurso" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblIdentificador" runat="server" Text="Código" />
<asp:TextBox ID="txtId" runat="server" ReadOnly="true" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDescripcionObligatorio %>" />
<asp:CustomValidator ID="cvdescripcion" runat="server" ControlToValidate="txtDescripcion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaConsumo" runat="server" Text="<%$ Resources:Idioma, lblFechaConsumo %>" />
<asp:TextBox ID="txtFechaConsumo" runat="server" />
<asp:Button ID="btnCalendariofechaConsumo" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendariofechaConsumo" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rvtxtFechaConsumo" runat="server" ControlToValidate="txtFechaConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaConsumo" runat="server" Text="dd/mm/aaaa" />
<asp:CompareValidator ID="cvtxtFechaConsumol" runat="server" ControlToValidate="txtFechaConsumo" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblPrecioUnitario" runat="server" Text="Precio unitario" />
<asp:TextBox ID="txtprecioUnidad" runat="server" />
<asp:RegularExpressionValidator ID="rvPrecioNumerico" runat="server" ControlToValidate="txtprecioUnidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvpreciounidad" runat="server" ControlToValidate="txtprecioUnidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblrvpreciounidad" runat="server" Text="Precio obligatorio" />
<asp:Label ID="lblCantidad" runat="server" Text="<%$ Resources:Idioma, lblCantidad %>" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RegularExpressionValidator ID="rvCantidadNumerica" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvCantidad" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRvCantidad" runat="server" Text="Cantidad obligatoria" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarOtroImpacto" runat="server" Text="Adicionar otro recurso" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
