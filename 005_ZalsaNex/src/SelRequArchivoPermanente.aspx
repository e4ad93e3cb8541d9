<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SelRequArchivoPermanente" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Requerimientos de archivo permanente" />
<asp:Label ID="Label3" runat="server" Text="Requerimientos por seleccionar" />
<asp:Label ID="lblRequerimientoSeleccionObligatorio" runat="server" Visible="false" />
<asp:GridView ID="gvListaReqArchPermanente" runat="server" AutoGenerateColumns="false" DataKeyNames="idRequerimiento">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArchPermanente" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idRequerimiento" HeaderText="Código" />
<asp:BoundField DataField="descripcion" HeaderText="Requerimiento" />
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="Seleccionar marcados" />
<asp:Button ID="btnSelTodos" runat="server" Text="Seleccionar todos" />
<asp:Button ID="btndesSelUno" runat="server" Text="Quitar marcados" />
<asp:Button ID="btndesSelTodos" runat="server" Text="Quitar todos" />
<asp:Label ID="Label4" runat="server" Text="Requerimientos seleccionados" />
<asp:Label ID="lblNoSeleccionados" runat="server" Visible="false" />
<asp:GridView ID="gvListaSeleccionReqArchPermanente" runat="server" AutoGenerateColumns="false" DataKeyNames="idRequerimiento">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="Chkdesselarchpermanente" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idRequerimiento" HeaderText="Código" />
<asp:BoundField DataField="descripcion" HeaderText="Requerimiento" />
<asp:BoundField DataField="detalle" HeaderText="Detalle" />
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoReqArchPermanente" runat="server" Text="<%$ Resources:Idioma, btnMantenimientoReqArchPermanente %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
