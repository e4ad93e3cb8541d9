<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarFrecuenciaEjecucionControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Una frecuencia en uso no se elimina" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblFrecuenciaAplicacion" runat="server" Text="Frecuencias de aplicación de controles" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblIdFrecuenciaAplicacion" runat="server" Visible="false" />
<asp:Label ID="lblExisteFrecuenciaAplicacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaFrecuenciaAplicacion" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreFrecuencia" HeaderText="Frecuencia" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idFrecuenciaAplicacion") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idFrecuenciaAplicacion") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
