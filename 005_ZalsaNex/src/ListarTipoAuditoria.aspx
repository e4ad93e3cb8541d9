<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTipoAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoTiposAuditoria" runat="server" Text="Listado tipos auditoria" />
<asp:Label ID="lblNoTipoAuditoria" runat="server" Text="No tipo auditoria" />
<asp:Label ID="lblElimina" runat="server" Text="Elimina" />
<asp:Label ID="lblIdTipoAuditoria" runat="server" />
<asp:MultiView ID="mvTipoAuditoria" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListatiposAuditoria" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" Text="Editar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarTipoAuditoria" runat="server" Text="Agregar tipo auditoria" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="Label2" runat="server" Text="Label" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreAuditoria" runat="server" Text="Nombre auditoria" />
<asp:Label ID="Obligatorio" runat="server" Text="Obligatorio" />
<asp:TextBox ID="txtNombreTipo" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreTipoAuditoria" runat="server" ControlToValidate="txtNombreTipo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionTipoAuditoria" runat="server" Text="Descripcion tipo auditoria" />
<asp:TextBox ID="txtDescripcionTipoAuditoria" runat="server" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnOtro" runat="server" Text="Otro" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
