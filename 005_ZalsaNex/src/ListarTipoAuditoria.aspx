<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTipoAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Solo se eliminan los tipos de auditoría creados aquí" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoTiposAuditoria" runat="server" Text="Tipos de auditoría" />
<asp:Label ID="lblNoTipoAuditoria" runat="server" Visible="false" />
<asp:Label ID="lblElimina" runat="server" Text="Este tipo de auditoría no se puede eliminar" Visible="false" />
<asp:Label ID="lblIdTipoAuditoria" runat="server" Visible="false" />
<asp:MultiView ID="mvTipoAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListatiposAuditoria" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreAuditoria" HeaderText="Tipo de auditoría" />
<asp:BoundField DataField="descripcionAuditoria" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idTipoAuditoria") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idTipoAuditoria") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarTipoAuditoria" runat="server" Text="Agregar tipo de auditoría" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="Label2" runat="server" Text="Tipo de auditoría" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNombreAuditoria" runat="server" Text="Nombre" />
<asp:Label ID="Obligatorio" runat="server" Text="*" />
<asp:TextBox ID="txtNombreTipo" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreTipoAuditoria" runat="server" ControlToValidate="txtNombreTipo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionTipoAuditoria" runat="server" TextMode="MultiLine" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
