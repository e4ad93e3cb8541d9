<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionesAmenazaControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategria" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblRelacionesAmenazaControl" runat="server" Text="Controles de la amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaRelAmenazaControl" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="Control" />
<asp:BoundField DataField="detalleControl" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idAmenazaControl") %>' Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relación" />
</asp:Content>
