<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarCategorias" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" Visible="false" />
<asp:Label ID="lblNombreEstudio" runat="server" Visible="false" />
<asp:Label ID="lblListadoCategoria" runat="server" Text="Categorías de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoCategoria" runat="server" Visible="false" />
<asp:GridView ID="gvListaCategoria" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="Id" />
<asp:BoundField DataField="codigo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría" />
<asp:BoundField DataField="nombreModalidad" HeaderText="Modelo de riesgo" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idCategoriaRiesgo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idCategoriaRiesgo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
<asp:LinkButton ID="lnkVerRelacion" runat="server" CommandName="VER RELACION" CommandArgument='<%# Eval("idCategoriaRiesgo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblVerRelacion %>" />
</ItemTemplate></asp:TemplateField>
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
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnReporteRelacion" runat="server" Text="<%$ Resources:Idioma, btnReporteRelacion %>" CausesValidation="false" />
<asp:Button ID="btnAgregarCategoria" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" CausesValidation="false" />
</asp:Content>
