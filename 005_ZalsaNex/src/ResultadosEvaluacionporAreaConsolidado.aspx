<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadosEvaluacionporAreaConsolidado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblCategoriasSinOpinion" runat="server" Text="Categorias sin opinion" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Text="Categoria seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResultadosporAreaConsolidado" runat="server" Text="Resultadospor area consolidado" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinion auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Button ID="btnguardar" runat="server" Text="Guardar" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor amenaza" Value="0" /><asp:MenuItem Text="Motivos incumplimiento" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumencumplimiento" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorPE" runat="server" /><asp:Label ID="lblColorRR" runat="server" /></ItemTemplate></asp:TemplateField>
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
<telerik:ReportViewer ID="rvAmenazasCumplimiento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaSitiosCumplimientoPorAreaConsolidada, ComAlvozoReportes" />
<asp:Button ID="btnReporteResultadosAmenazasySitio" runat="server" Text="Reporte resultados amenazasy sitio" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server" />
<asp:Label ID="lblAreas" runat="server" Text="<%$ Resources:Idioma, lblAreas %>" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosInCumplimientoPorAreaConsolidada, ComAlvozoReportes" />
</asp:View>
</asp:MultiView>
</asp:Content>
