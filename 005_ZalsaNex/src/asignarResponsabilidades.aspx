<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.asignarResponsabilidades" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:MultiView ID="mvAsignaResponsabilidades" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblAsignaResponsabilidades" runat="server" Text="Asignación de responsabilidades" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblSubtitulo" runat="server" Text="Auditores de la empresa" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblError" runat="server" Visible="false" />
<asp:Label ID="lblNosumaPorcentaje" runat="server" Visible="false" />
<asp:GridView ID="gvListaAsignaResponsabilidades" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionaUsuario" runat="server" /><asp:Label ID="lblIdUsuarios" runat="server" Text='<%# Eval("usuarioSeleccionado") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idUsuario" HeaderText="Código" />
<asp:BoundField DataField="Auditor" HeaderText="Auditor" />
<asp:BoundField DataField="responsabilidad" HeaderText="Responsabilidad" />
<asp:BoundField DataField="porcentaje" HeaderText="Porcentaje" />
<asp:BoundField DataField="costohora" HeaderText="Costo hora" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idUsuario") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarResponsables" runat="server" Text="Guardar responsables" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Responsabilidad del auditor" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblIdentificador" runat="server" Text="Código" />
<asp:TextBox ID="txtId" runat="server" ReadOnly="true" />
<asp:Label ID="lblauditor" runat="server" Text="Auditor" />
<asp:TextBox ID="txtAuditor" runat="server" ReadOnly="true" />
<asp:Label ID="lblTipo" runat="server" Text="<%$ Resources:Idioma, lblTipo %>" />
<asp:TextBox ID="txtResponsabilidad" runat="server" ReadOnly="true" />
<asp:Label ID="lblPorcentaje" runat="server" Text="Porcentaje" />
<asp:TextBox ID="txtPorcentaje" runat="server" />
<asp:RangeValidator ID="rvTxtPorcentaje" runat="server" ControlToValidate="txtPorcentaje" ErrorMessage="*" Display="Dynamic" Type="Double" MinimumValue="0" MaximumValue="100" />
<asp:RequiredFieldValidator ID="rfvtxtProcentaje" runat="server" ControlToValidate="txtPorcentaje" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPorcentajeResponsabilidadObligatorio" runat="server" Text="Porcentaje de responsabilidad (obligatorio)" />
<asp:Label ID="lblcostoHora" runat="server" Text="Costo hora" />
<asp:TextBox ID="txtCostoHora" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCostoHora" runat="server" ControlToValidate="txtCostoHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCostoHoraObligatorio" runat="server" Text="Costo hora (obligatorio)" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
