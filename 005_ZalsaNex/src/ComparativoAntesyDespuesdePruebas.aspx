<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ComparativoAntesyDespuesdePruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreasSinOpinion" runat="server" Text="Areas sin opinion" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Text="Area seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblcomparativo" runat="server" Text="Comparativo" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRR" runat="server" /><asp:Label ID="lblColorRRPruebas" runat="server" /><asp:Label ID="lblColorRI" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvSemaforo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaComparativoRRAntesyDespuesPruebas, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
