<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InformeAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdMenu" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblInformeAreaySitio" runat="server" />
<asp:Label ID="lblFaltanSitiosoHallazgos" runat="server" />
<asp:Label ID="lblNoSitiosSel" runat="server" Visible="false" />
<asp:Label ID="lblFalta" runat="server" Visible="false" />
<asp:GridView ID="gvSitio" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /><asp:Label ID="lblSitioSeleccionado" runat="server" Visible="false" Text='<%# Eval("idSitioSeleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idSitioSeleccionado" HeaderText="Id" />
<asp:BoundField DataField="nombresitio" HeaderText="Sitio" />
</Columns>
</asp:GridView>
<asp:Button ID="btnImprimirSitio" runat="server" Text="Imprimir informe" />
</asp:Content>
