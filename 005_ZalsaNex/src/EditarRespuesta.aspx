<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarRespuesta" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblBCP" runat="server" Visible="false" />
<asp:Label ID="lblidRespuesta" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEditarParametrosMonitoreo" runat="server" Text="Opciones de respuesta" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblCheck" runat="server" Text="Texto y abreviatura de cada respuesta" />
<asp:GridView ID="gvRespuesta" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="valorRespuesta" HeaderText="<%$ Resources:Idioma, lblValor %>" />
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdRespuesta" runat="server" Text='<%# Eval("idRespuesta") %>' Visible="false" />
<asp:Label ID="lblIdRespuestaEmpresa" runat="server" Text='<%# Eval("idRespuestaEmpresa") %>' Visible="false" />
<asp:Label ID="lblIdDescripcion" runat="server" Text='<%# Eval("idDescripcion") %>' Visible="false" />
<asp:TextBox ID="txtTextoRespuesta" runat="server" Text='<%# Eval("descripcion") %>' />
</ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate>
<asp:Label ID="lblIdDescripcionA" runat="server" Text='<%# Eval("idDescripcionA") %>' Visible="false" />
<asp:TextBox ID="txtAbreviaturaR" runat="server" Text='<%# Eval("descripcionA") %>' />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
