<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarOficinas" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoOficinas" runat="server" Text="Oficinas" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblNombreArea" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoOficina" runat="server" Visible="false" />
<asp:GridView ID="gvListaOficina" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idOficina" HeaderText="Id" />
<asp:BoundField DataField="nombreOficina" HeaderText="Oficina" />
<asp:BoundField DataField="descripcionOficina" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:BoundField DataField="nombreZona" HeaderText="Zona" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idOficina") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idOficina") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="nombre">Nombre</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Texto a buscar" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarOficina" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" CausesValidation="false" />
</asp:Content>
