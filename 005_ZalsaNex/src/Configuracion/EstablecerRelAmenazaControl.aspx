<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelAmenazaControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstablecerRelAmenazaControl" runat="server" Text="Relacionar la amenaza con controles" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRelacionExito" runat="server" Text="<%$ Resources:Idioma, lblRelacionExito %>" Visible="false" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" />
<asp:Label ID="lblNoControl" runat="server" Visible="false" />
<asp:GridView ID="gvListaControl" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="descripcionControl" HeaderText="Control" />
<asp:BoundField DataField="detalleControl" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEstablecerRelacion" runat="server" CommandName="ESTABLECER RELACION" CommandArgument='<%# Eval("idControl") %>' Text="Relacionar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
