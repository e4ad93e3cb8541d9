<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarObjetivoControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblListadoObjetivosControl" runat="server" Text="Listado objetivos control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoObjControl" runat="server" Text="No obj control" />
<asp:GridView ID="gvListaObjetivoControl" runat="server" AutoGenerateColumns="true" AllowPaging="true">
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
<asp:Button ID="btnAgregarObjControl" runat="server" Text="Agregar obj control" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnCargarDatos" runat="server" Text="<%$ Resources:Idioma, btnCargarDatos %>" />
</asp:Content>
