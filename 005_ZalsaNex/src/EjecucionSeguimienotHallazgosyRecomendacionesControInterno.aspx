<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EjecucionSeguimienotHallazgosyRecomendacionesControInterno" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblEscenarioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblIdFechaCorte" runat="server" Visible="false" />
<asp:Label ID="lblFechaNoIngresada" runat="server" Visible="false" />
<asp:Label ID="lblMensajeCambio" runat="server" Visible="false" />
<asp:Label ID="lblFechasinInformacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" />
<asp:Label ID="lblFechaMinimayMaximadeCorte" runat="server" />
<asp:Label ID="lblFechaCorteultima" runat="server" />
<asp:Label ID="lblFechaCorte" runat="server" Text="Fecha de corte" />
<asp:TextBox ID="txtFechaCompromisoResponsableImplantar" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioCompromisoResponsableImplantar" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarCompromisoResponsableImplantar" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvtxtFechaCompromisoResponsableImplantar" runat="server" ControlToValidate="txtFechaCompromisoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaCompromisosupervisarobligatoria" runat="server" Text="* Obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnNuevaFechaCorte" runat="server" Text="Nueva fecha de corte" CausesValidation="false" />
<asp:DropDownList ID="drpReportesParaEjecucion" runat="server"><asp:ListItem Value="1">Recomendaciones vencidas a la fecha de corte</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporteRecomendacionesVencidas" runat="server" Text="<%$ Resources:Idioma, btnReporteRecomendacionesVencidas %>" CausesValidation="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados a la fecha de corte" Value="0" /><asp:MenuItem Text="Estado de las recomendaciones" Value="1" /><asp:MenuItem Text="Motivos de incumplimiento" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
<asp:Label ID="lblNoFechadecorte" runat="server" Visible="false" />
<asp:Panel ID="PanelPestanna1" runat="server">
<asp:Label ID="lblTituloMenor" runat="server" Text="Recomendaciones vencidas a la fecha de corte" />
<asp:Label ID="lblSeleccionUnEscenariooSitio" runat="server" />
<asp:DropDownList ID="drpEscenariosoSitios" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvRecomendacionesRespuesta" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdRecomendacion" runat="server" Text='<%# Eval("idRecomendacion") %>' /><asp:Label ID="lblidPlanResponsables" runat="server" Visible="false" Text='<%# Eval("idPlanResponsableSeguimiento") %>' /><asp:Label ID="lblIdEjecucionSeguimiento" runat="server" Visible="false" Text='<%# Eval("idEjecucionSeguimiento") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcion" HeaderText="Recomendación" />
<asp:BoundField DataField="Fechacompromiso" HeaderText="Fecha de compromiso" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="FechaUltimoSeguimiento" HeaderText="Último seguimiento" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="descripcionprioridad" HeaderText="Prioridad" />
<asp:TemplateField HeaderText="Estado"><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:Label ID="lblValorRespuesta" runat="server" Visible="false" Text='<%# Eval("Respuesta") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAsignarMotivos" runat="server" CommandName="SELECCIONAR" CommandArgument='<%# Container.DataItemIndex %>' CausesValidation="false" Text="Motivos" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Estado de las recomendaciones por escenario</asp:ListItem><asp:ListItem Value="3">Estado consolidado por escenario</asp:ListItem></asp:DropDownList>
<asp:DropDownList ID="drpReportesPruebas" runat="server"><asp:ListItem Value="2">Estado de las recomendaciones por sitio</asp:ListItem><asp:ListItem Value="3">Estado consolidado por sitio</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporteIngresaResultados" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</td></tr>
</table>
</asp:Panel>
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
<asp:Label ID="lblTituloMenor1" runat="server" />
<asp:GridView ID="gvEstadisticasRecomendaciones" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="Id" />
<asp:BoundField DataField="descripcionescenario" HeaderText="Escenario" />
<asp:BoundField DataField="implantada" HeaderText="Implantada" />
<asp:BoundField DataField="poriniciar" HeaderText="Por iniciar" />
<asp:BoundField DataField="enproceso" HeaderText="En proceso" />
<asp:BoundField DataField="aplazada" HeaderText="Aplazada" />
<asp:BoundField DataField="anulada" HeaderText="Anulada" />
<asp:BoundField DataField="CantidadRecomendaciones" HeaderText="Total" />
</Columns>
</asp:GridView>
<asp:GridView ID="gvEstadisticasRecomendacionesPruebas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idSitio" HeaderText="Id" />
<asp:BoundField DataField="nombreSitio" HeaderText="Sitio" />
<asp:BoundField DataField="implantada" HeaderText="Implantada" />
<asp:BoundField DataField="poriniciar" HeaderText="Por iniciar" />
<asp:BoundField DataField="enproceso" HeaderText="En proceso" />
<asp:BoundField DataField="aplazada" HeaderText="Aplazada" />
<asp:BoundField DataField="anulada" HeaderText="Anulada" />
<asp:BoundField DataField="CantidadRecomendaciones" HeaderText="Total" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvEstadisticas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPorcentajesEstadoImplantacion, ComAlvozoReportes" />
<telerik:ReportViewer ID="rvEstadisticasPruebas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPorcentajesEstadoImplantacionPruebas, ComAlvozoReportes" />
<asp:Button ID="btnReportePestanna2" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Label ID="lblNoMotivosCumplimiento" runat="server" Visible="false" />
<asp:Panel ID="PanelPestanna2" runat="server">
<asp:Label ID="lblTituloMenor0" runat="server" Text="Motivos de incumplimiento a la fecha de corte" />
<asp:GridView ID="gvMotivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idMotivo" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Motivo" />
<asp:BoundField DataField="numeroveces" HeaderText="Veces" />
<asp:BoundField DataField="porcentaje" HeaderText="%" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosFechaCorte, ComAlvozoReportes" />
<table id="tblControles0" runat="server">
<tr><td>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</td></tr>
</table>
</asp:Panel>
</asp:View>
</asp:MultiView>
</asp:Content>
