<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarProcesos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdProcesoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoProceso" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:MultiView ID="mvProceso" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaProcesos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="descripcionProceso" HeaderText="<%$ Resources:Idioma, lblProceso %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idProcesoEmpresa") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idProcesoEmpresa") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="NOMBRETIPO" HeaderText="<%$ Resources:Idioma, lblTipoProceso %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Texto a buscar" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblProceso" runat="server" Text="<%$ Resources:Idioma, lblProceso %>" />
<asp:TextBox ID="txtProceso" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripción obligatoria" />
<asp:Label ID="lblDetalleProceso" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleProceso" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDetalleProceso" runat="server" ControlToValidate="txtDetalleProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleProceso" runat="server" ControlToValidate="txtDetalleProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoProceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMacroproceso" runat="server" Text="Macroproceso" />
<asp:DropDownList ID="drpMacroproceso" runat="server" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
