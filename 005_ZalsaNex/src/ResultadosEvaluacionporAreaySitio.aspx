<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadosEvaluacionporAreaySitio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Text="Areass sin opinion" />
<asp:Label ID="lblareaSeleccionada" runat="server" Text="Area seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultadospor sitioyamenaza" />
<asp:Label ID="lblSeleccioneunArea" runat="server" Text="Seleccioneun area" />
<asp:DropDownList ID="drpAreaSeleccionada" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinion auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Button ID="btnguardar" runat="server" Text="Guardar" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /><asp:MenuItem Text="Motivos incumplimiento" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumencumplimiento" />
<asp:GridView ID="gvListaSitios" runat="server" AutoGenerateColumns="true">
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
<telerik:ReportViewer ID="rvAmenazasCumplimiento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaSitiosCumplimientoPorAreaySitio, ComAlvozoReportes" />
<asp:Button ID="btnReporteResumenSitio" runat="server" Text="Reporte resumen sitio" />
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
<asp:Label ID="lblHallazgosSubtitulo" runat="server" Text="Hallazgos subtitulo" />
<asp:Label ID="lblSeleccioneunSitio" runat="server" Text="Seleccioneun sitio" />
<asp:DropDownList ID="drpSitioSeleccionado" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvListaHallazgos" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Button ID="btnReporteHallazgos" runat="server" Text="<%$ Resources:Idioma, btnReporteHallazgos %>" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server" />
<asp:Label ID="lblSitios" runat="server" Text="Sitios" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosInCumplimientoPorAreaySitio, ComAlvozoReportes" />
</asp:View>
</asp:MultiView>
</asp:Content>
