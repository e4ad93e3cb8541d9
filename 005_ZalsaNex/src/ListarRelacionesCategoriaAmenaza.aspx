<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionesCategoriaAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblRelacionesCatRiesgoAmenaza" runat="server" Text="Amenazas de la categoría de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRiesgo" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblDescripcionRiesgo" runat="server" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaRelCategoriaAmenaza" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="detalleAmenaza" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idRiesgoAmenaza") %>' Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relación" />
</asp:Content>
