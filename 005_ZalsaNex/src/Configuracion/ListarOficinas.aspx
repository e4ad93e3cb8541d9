<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarOficinas" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdPlanMejoramientoAmenaza" runat="server" />
<asp:Label ID="lblIdAccionTratamiento" runat="server" />
<asp:Label ID="lblConfiguracionFuncionarios" runat="server" Text="Configuracion funcionarios" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoOficinas" runat="server" Text="Listado oficinas" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblNombreArea" runat="server" Text="Nombre area" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoOficina" runat="server" Text="<%$ Resources:Idioma, lblNoOficina %>" />
<asp:GridView ID="gvListaOficina" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="nombre">nombre</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Busqueda" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarOficina" runat="server" Text="Agregar oficina" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" />
</asp:Content>
