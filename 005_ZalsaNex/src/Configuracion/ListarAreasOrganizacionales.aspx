<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAreasOrganizacionales" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" Visible="false" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblListadoAreas" runat="server" Text="Áreas organizacionales" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoArea" runat="server" Visible="false" />
<asp:GridView ID="gvListaAreaOrganizacional" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idArea" HeaderText="Id" />
<asp:BoundField DataField="codigo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:TemplateField HeaderText="Tipo"><ItemTemplate>
<asp:Label ID="lblInterna" runat="server" Text='<%# Eval("interna") %>' Visible="false" />
<asp:Label ID="lblTipoArea" runat="server" />
</ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate>
<asp:Label ID="lblTieneOficinas" runat="server" Text='<%# Eval("tieneOficinas") %>' Visible="false" />
<asp:LinkButton ID="lnkVerOficinas" runat="server" CommandName="VER_OFICINAS" CommandArgument='<%# Eval("idArea") %>' CausesValidation="false" Visible="false" Text="<%$ Resources:Idioma, lnkVerOficinas %>" />
</ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idArea") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idArea") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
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
<asp:Button ID="btnAgregarAreaorganizacional" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" CausesValidation="false" />
</asp:Content>
