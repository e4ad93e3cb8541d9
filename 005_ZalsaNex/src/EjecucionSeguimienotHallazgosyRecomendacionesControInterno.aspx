<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EjecucionSeguimienotHallazgosyRecomendacionesControInterno" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Text="Areass sin opinion" />
<asp:Label ID="lblEscenarioSeleccionado" runat="server" Text="Escenario seleccionado" />
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblIdFechaCorte" runat="server" />
<asp:Label ID="lblFechaNoIngresada" runat="server" Text="Fecha no ingresada" />
<asp:Label ID="lblMensajeCambio" runat="server" Text="Mensaje cambio" />
<asp:Label ID="lblFechasinInformacion" runat="server" Text="Fechasin informacion" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultadospor sitioyamenaza" />
<asp:Label ID="lblFechaMinimayMaximadeCorte" runat="server" Text="Fecha minimay maximade corte" />
<asp:Label ID="lblFechaCorteultima" runat="server" Text="Fecha corteultima" />
<asp:Label ID="lblFechaCorte" runat="server" Text="Fecha corte" />
<asp:TextBox ID="txtFechaCompromisoResponsableImplantar" runat="server" />
<asp:Button ID="btnCalendarioCompromisoResponsableImplantar" runat="server" Text="Calendario compromiso responsable implantar" />
<asp:Calendar ID="CalendarCompromisoResponsableImplantar" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtFechaCompromisoResponsableImplantar" runat="server" ControlToValidate="txtFechaCompromisoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaCompromisosupervisarobligatoria" runat="server" Text="Fecha compromisosupervisarobligatoria" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnNuevaFechaCorte" runat="server" Text="Nueva fecha corte" />
<asp:DropDownList ID="drpReportesParaEjecucion" runat="server" />
<asp:Button ID="btnReporteRecomendacionesVencidas" runat="server" Text="<%$ Resources:Idioma, btnReporteRecomendacionesVencidas %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /><asp:MenuItem Text="Motivos incumplimiento" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
<asp:Label ID="lblNoFechadecorte" runat="server" Text="No fechadecorte" />
<asp:Panel ID="PanelPestanna1" runat="server" />
<asp:Label ID="lblTituloMenor" runat="server" Text="Titulo menor" />
<asp:Label ID="lblSeleccionUnEscenariooSitio" runat="server" Text="Seleccion un escenarioo sitio" />
<asp:DropDownList ID="drpEscenariosoSitios" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvRecomendacionesRespuesta" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblValorRespuesta" runat="server" /><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:LinkButton ID="lnkAsignarMotivos" runat="server" Text="Asignar motivos" /><asp:Label ID="lblIdRecomendacion" runat="server" /><asp:Label ID="lblidPlanResponsables" runat="server" /><asp:Label ID="lblIdEjecucionSeguimiento" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:DropDownList ID="drpReportesPruebas" runat="server" />
<asp:Button ID="btnReporteIngresaResultados" runat="server" Text="Reporte ingresa resultados" />
</td></tr>
</table>
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
<asp:Label ID="lblTituloMenor1" runat="server" Text="Titulo menor" />
<asp:GridView ID="gvEstadisticasRecomendaciones" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEjecucionSeguimiento" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvEstadisticasRecomendacionesPruebas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEjecucionSeguimiento" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvEstadisticas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPorcentajesEstadoImplantacion, ComAlvozoReportes" />
<telerik:ReportViewer ID="rvEstadisticasPruebas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPorcentajesEstadoImplantacionPruebas, ComAlvozoReportes" />
<asp:Button ID="btnReportePestanna2" runat="server" Text="Reporte pestanna" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Label ID="lblNoMotivosCumplimiento" runat="server" Text="No motivos cumplimiento" />
<asp:Panel ID="PanelPestanna2" runat="server" />
<asp:Label ID="lblTituloMenor0" runat="server" Text="Titulo menor" />
<asp:GridView ID="gvMotivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEjecucionSeguimiento" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<table id="tblControles0" runat="server">
<tr><td>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosFechaCorte, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:View>
</asp:MultiView>
</asp:Content>
