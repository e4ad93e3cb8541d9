<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarParametrosControles" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarParametrosGenerales" runat="server" Text="Parámetros de los controles" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:GridView ID="gvClase" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="texto" HeaderText="Clase de control" />
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdClase" runat="server" Text='<%# Eval("idClase") %>' Visible="false" />
<asp:TextBox ID="txtValorClase" runat="server" Text='<%# Eval("valorClase") %>' />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvEfectividad" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdEfectividadControl" runat="server" Text='<%# Eval("idEfectividadControl") %>' Visible="false" />
<asp:Label ID="lblIdDescripcion" runat="server" Text='<%# Eval("idDescripcion") %>' Visible="false" />
<asp:TextBox ID="txtTextoEfectividad" runat="server" Text='<%# Eval("texto") %>' />
</ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:TextBox ID="txtValorEfectividad" runat="server" Text='<%# Eval("valorEfectividad") %>' /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
