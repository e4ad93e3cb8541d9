<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionConsolidadoArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Text="Categoria seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinion auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor amenaza" Value="0" /><asp:MenuItem Text="1" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionPorSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumencumplimiento" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="colorPEEtapa7" runat="server" /><asp:Label ID="colorRREtapa7" runat="server" /><asp:Label ID="colorPEEtapa5" runat="server" /></ItemTemplate></asp:TemplateField>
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
<telerik:ReportViewer ID="rvGraficaConsolidadoArea" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaConsolidadoArea, ComAlvozoReportes" />
<asp:Button ID="btnReporteConsolidadoArea" runat="server" Text="Reporte consolidado area" />
</asp:View>
<asp:View ID="View1" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server" />
<asp:Label ID="lblSitios" runat="server" Text="Sitios" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionAreaMotivo, ComAlvozoReportes" />
<asp:Button ID="Button1" runat="server" Text="Button" />
</asp:View>
</asp:MultiView>
</asp:Content>
