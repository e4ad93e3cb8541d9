<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaSitiosInFormeE6porSitioAmenazaDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblInformeSitioA" runat="server" Text="Informe de cumplimiento por sitio y amenaza" />
<asp:Label ID="lblFaltanSitiosoHallazgos" runat="server" />
<asp:Label ID="lblNoSitiosSel" runat="server" Visible="false" />
<asp:Label ID="lblSitiosCompletar" runat="server" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /><asp:Label ID="lblSitioSeleccionado" runat="server" Visible="false" Text='<%# Eval("idSitioSeleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idSitio" HeaderText="Id" />
<asp:BoundField DataField="nombresitio" HeaderText="<%$ Resources:Idioma, SitioPrueba %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
