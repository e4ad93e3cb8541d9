<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaComprobacion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false" DataKeyNames="idSitio,seleccionado">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombresitio" HeaderText="Sitio" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<telerik:ReportViewer ID="rvListaComprobacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaComprobacion, ComAlvozoReportes" />
</asp:Content>
