Partial Public Class EjecucionSeguimienotHallazgosyRecomendacionesControInterno

    '''<summary>
    '''lblIdEmpresa control.
    '''</summary>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdEstudio control.
    '''</summary>
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAreassSinOpinion control.
    '''</summary>
    Protected WithEvents lblAreassSinOpinion As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEscenarioSeleccionado control.
    '''</summary>
    Protected WithEvents lblEscenarioSeleccionado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEtapa control.
    '''</summary>
    Protected WithEvents lblEtapa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoSeguimiento control.
    '''</summary>
    Protected WithEvents lblTipoSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdFechaCorte control.
    '''</summary>
    Protected WithEvents lblIdFechaCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaNoIngresada control.
    '''</summary>
    Protected WithEvents lblFechaNoIngresada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblMensajeCambio control.
    '''</summary>
    Protected WithEvents lblMensajeCambio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechasinInformacion control.
    '''</summary>
    Protected WithEvents lblFechasinInformacion As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEmpresa control.
    '''</summary>
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNombreEmpresa control.
    '''</summary>
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstudio control.
    '''</summary>
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNombreEstudio control.
    '''</summary>
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblResultadosporSitioyamenaza control.
    '''</summary>
    Protected WithEvents lblResultadosporSitioyamenaza As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaMinimayMaximadeCorte control.
    '''</summary>
    Protected WithEvents lblFechaMinimayMaximadeCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCorteultima control.
    '''</summary>
    Protected WithEvents lblFechaCorteultima As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCorte control.
    '''</summary>
    Protected WithEvents lblFechaCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaCompromisoResponsableImplantar control.
    '''</summary>
    Protected WithEvents txtFechaCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnCalendarioCompromisoResponsableImplantar control.
    '''</summary>
    Protected WithEvents btnCalendarioCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CalendarCompromisoResponsableImplantar control.
    '''</summary>
    Protected WithEvents CalendarCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvtxtFechaCompromisoResponsableImplantar control.
    '''</summary>
    Protected WithEvents rfvtxtFechaCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFechaCompromisosupervisarobligatoria control.
    '''</summary>
    Protected WithEvents lblFechaCompromisosupervisarobligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnGuardar control.
    '''</summary>
    Protected WithEvents btnGuardar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnNuevaFechaCorte control.
    '''</summary>
    Protected WithEvents btnNuevaFechaCorte As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''drpReportesParaEjecucion control.
    '''</summary>
    Protected WithEvents drpReportesParaEjecucion As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnReporteRecomendacionesVencidas control.
    '''</summary>
    Protected WithEvents btnReporteRecomendacionesVencidas As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''MenuPestanas control.
    '''</summary>
    Protected WithEvents MenuPestanas As Global.System.Web.UI.WebControls.Menu

    '''<summary>
    '''mvResultadoEvaluacionporAreaSitio control.
    '''</summary>
    Protected WithEvents mvResultadoEvaluacionporAreaSitio As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''vwResultadosporSitio control.
    '''</summary>
    Protected WithEvents vwResultadosporSitio As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblNoFechadecorte control.
    '''</summary>
    Protected WithEvents lblNoFechadecorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PanelPestanna1 control.
    '''</summary>
    Protected WithEvents PanelPestanna1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lblTituloMenor control.
    '''</summary>
    Protected WithEvents lblTituloMenor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSeleccionUnEscenariooSitio control.
    '''</summary>
    Protected WithEvents lblSeleccionUnEscenariooSitio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpEscenariosoSitios control.
    '''</summary>
    Protected WithEvents drpEscenariosoSitios As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''tblControles control.
    '''</summary>
    Protected WithEvents tblControles As Global.System.Web.UI.HtmlControls.HtmlTable

    '''<summary>
    '''gvRecomendacionesRespuesta control.
    '''</summary>
    Protected WithEvents gvRecomendacionesRespuesta As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''drpReportes control.
    '''</summary>
    Protected WithEvents drpReportes As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''drpReportesPruebas control.
    '''</summary>
    Protected WithEvents drpReportesPruebas As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnReporteIngresaResultados control.
    '''</summary>
    Protected WithEvents btnReporteIngresaResultados As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwHallazgos control.
    '''</summary>
    Protected WithEvents vwHallazgos As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblTituloMenor1 control.
    '''</summary>
    Protected WithEvents lblTituloMenor1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvEstadisticasRecomendaciones control.
    '''</summary>
    Protected WithEvents gvEstadisticasRecomendaciones As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''gvEstadisticasRecomendacionesPruebas control.
    '''</summary>
    Protected WithEvents gvEstadisticasRecomendacionesPruebas As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''rvEstadisticas control.
    '''</summary>
    Protected WithEvents rvEstadisticas As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''rvEstadisticasPruebas control.
    '''</summary>
    Protected WithEvents rvEstadisticasPruebas As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''btnReportePestanna2 control.
    '''</summary>
    Protected WithEvents btnReportePestanna2 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwMotivosIncumplimiento control.
    '''</summary>
    Protected WithEvents vwMotivosIncumplimiento As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblNoMotivosCumplimiento control.
    '''</summary>
    Protected WithEvents lblNoMotivosCumplimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PanelPestanna2 control.
    '''</summary>
    Protected WithEvents PanelPestanna2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lblTituloMenor0 control.
    '''</summary>
    Protected WithEvents lblTituloMenor0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvMotivos control.
    '''</summary>
    Protected WithEvents gvMotivos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''tblControles0 control.
    '''</summary>
    Protected WithEvents tblControles0 As Global.System.Web.UI.HtmlControls.HtmlTable

    '''<summary>
    '''rvMotivos control.
    '''</summary>
    Protected WithEvents rvMotivos As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''btnReporte control.
    '''</summary>
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button
End Class
