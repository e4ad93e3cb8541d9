<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEmpresas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblListadoEmpresas" runat="server" Text="Listado empresas" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdUsuario" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionEmpresa" runat="server" Text="<%$ Resources:Idioma, lblSeleccionEmpresa %>" />
<asp:GridView ID="gvEmpresa" runat="server" AutoGenerateColumns="false" DataKeyNames="IdEmpresa">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="Seleccionar" />
<asp:BoundField DataField="IdEmpresa" HeaderText="Id" />
<asp:BoundField DataField="NombreEmpresa" HeaderText="Empresa" />
<asp:BoundField DataField="Relacion" HeaderText="Relación" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("IdEmpresa") %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
