<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.UsuarioEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdUsuario" runat="server" />
<asp:Label ID="lblIdPerfil" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:MultiView ID="mvUsuarioEmpresa" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblError" runat="server" Text="Error" />
<asp:Label ID="lblCodigoUsuario" runat="server" Text="Codigo usuario" />
<asp:Label ID="lblUsuario" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:Label ID="lblNombreUsuario" runat="server" Text="Nombre usuario" />
<asp:GridView ID="gvListaEmpresa" runat="server" AutoGenerateColumns="true" DataKeyNames="idEmpresa" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnAgregarEmpresa" runat="server" Text="Agregar empresa" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblMantenimiento" runat="server" Text="Mantenimiento" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:Label ID="lblUsuarioActual" runat="server" Text="Usuario actual" />
<asp:Label ID="lblEtiquetaUsuario" runat="server" Text="Etiqueta usuario" />
<asp:Label ID="lblLogin" runat="server" Text="Login" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:DropDownList ID="drpEmpresa" runat="server" />
<asp:RequiredFieldValidator ID="rfvEmpresa" runat="server" ControlToValidate="drpEmpresa" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="Nombre obligatorio" />
<asp:Label ID="lblDetalle" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:DropDownList ID="drpPerfil" runat="server" />
<asp:RequiredFieldValidator ID="rfvPerfil" runat="server" ControlToValidate="drpPerfil" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPerfilObligatorio" runat="server" Text="Perfil obligatorio" />
<asp:Button ID="btnGuarda" runat="server" Text="Guarda" />
<asp:Button ID="btnDeshace" runat="server" Text="Deshace" />
</asp:View>
</asp:MultiView>
</asp:Content>
