<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audListarEmpresaConf" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" Visible="false" />
<asp:Label ID="lblRuta1" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblListadoEmpresas" runat="server" Text="Listado empresas" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" Visible="false" />
<asp:Label ID="lblNoEscenario" runat="server" Text="No escenario" Visible="false" />
<asp:GridView ID="gvListaEmpresas" runat="server" AutoGenerateColumns="false" AllowPaging="true" DataKeyNames="idEmpresa">
<Columns>
<asp:BoundField DataField="nombreEmpresa" HeaderText="Empresa" />
<asp:BoundField DataField="nombreSector" HeaderText="<%$ Resources:Idioma, lblSector %>" />
<asp:BoundField DataField="nombreTipoEmpresa" HeaderText="Tipo" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkAbrir" runat="server" CommandName="Abrir" CommandArgument='<%# Eval("idEmpresa") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblAbrir %>" />
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEmpresa") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Busqueda" />
<asp:Button ID="btnReporteRelacion" runat="server" Text="<%$ Resources:Idioma, btnReporteRelacion %>" CausesValidation="false" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" CausesValidation="false" />
</asp:Content>
