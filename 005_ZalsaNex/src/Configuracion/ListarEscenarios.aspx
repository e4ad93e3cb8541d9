<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdTipoEscenario" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTipo" runat="server" Text="<%$ Resources:Idioma, lblTipo %>" />
<asp:Label ID="lblescenario" runat="server" Text="Escenario" />
<asp:Label ID="lblAsterik" runat="server" Text="Asterik" />
<asp:DropDownList ID="drpTipoEscenario" runat="server" AutoPostBack="true" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoEscenario" runat="server" Text="No escenario" />
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /><asp:LinkButton ID="lnkVerRelacion" runat="server" Text="Ver relacion" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Busqueda" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnReporteRelacion" runat="server" Text="<%$ Resources:Idioma, btnReporteRelacion %>" />
<asp:Button ID="btnAgregarEscenario" runat="server" Text="Agregar escenario" />
</asp:Content>
