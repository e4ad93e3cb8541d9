<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.UsuarioEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdUsuario" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:MultiView ID="mvUsuarioEmpresa" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" Visible="false" />
<asp:Label ID="lblError" runat="server" Text="El usuario ya tiene asignada esa empresa" Visible="false" />
<asp:Label ID="lblCodigoUsuario" runat="server" Visible="false" />
<asp:Label ID="lblUsuario" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:Label ID="lblNombreUsuario" runat="server" />
<asp:GridView ID="gvListaEmpresa" runat="server" AutoGenerateColumns="false" DataKeyNames="idUsuario,idEmpresa,idPerfil" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreEmpresa" HeaderText="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:BoundField DataField="nombrePerfil" HeaderText="<%$ Resources:Idioma, lblPerfil %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Container.DisplayIndex %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAsignar" runat="server" Text="<%$ Resources:Idioma, btnAsignarEmpresa %>" CommandName="SwitchViewByID" CommandArgument="vwEdicion" CausesValidation="false" />
<asp:Button ID="btnAgregarEmpresa" runat="server" Text="Reporte de perfiles" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblMantenimiento" runat="server" Text="Mantenimiento" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:Label ID="lblUsuarioActual" runat="server" />
<asp:Label ID="lblEtiquetaUsuario" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:Label ID="lblLogin" runat="server" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:DropDownList ID="drpEmpresa" runat="server" />
<asp:RequiredFieldValidator ID="rfvEmpresa" runat="server" ControlToValidate="drpEmpresa" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblDetalle" runat="server" Text="<%$ Resources:Idioma, lblPerfil %>" />
<asp:DropDownList ID="drpPerfil" runat="server" />
<asp:RequiredFieldValidator ID="rfvPerfil" runat="server" ControlToValidate="drpPerfil" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPerfilObligatorio" runat="server" Text="Perfil obligatorio" />
<asp:Button ID="btnGuarda" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnDeshace" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
