<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadosEvaluacionporAreaySitio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblareaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultados de la evaluación por área y sitio" />
<asp:Label ID="lblSeleccioneunArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpAreaSeleccionada" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Visible="false" />
<asp:Button ID="btnguardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /><asp:MenuItem Text="Motivos de incumplimiento" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumen del cumplimiento" />
<asp:GridView ID="gvListaSitios" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><%# Eval("idSitio") %><asp:Label ID="lblColorPE" runat="server" Visible="false" Text='<%# Eval("ColorProteccion") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("ColorRiesgoResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombresitio" HeaderText="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:BoundField DataField="ValorProteccion" HeaderText="Valor PE etapa 5" />
<asp:BoundField DataField="PEEtapa5" HeaderText="PE etapa 5" />
<asp:BoundField DataField="puntajeMaximoposible" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="porcentajecumplimiento" HeaderText="% cumplimiento" />
<asp:BoundField DataField="idProteccionExistente" HeaderText="Valor PE" />
<asp:BoundField DataField="descripcionProteccionexistente" HeaderText="Protección existente" />
<asp:BoundField DataField="Hallazgo" HeaderText="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:BoundField DataField="idRiesgoResidual" HeaderText="Valor RR" />
<asp:BoundField DataField="descripcionRiesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvAmenazasCumplimiento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaSitiosCumplimientoPorAreaySitio, ComAlvozoReportes" />
<asp:Button ID="btnReporteResumenSitio" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
<asp:Label ID="lblHallazgosSubtitulo" runat="server" Text="Hallazgos del sitio" />
<asp:Label ID="lblSeleccioneunSitio" runat="server" Text="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:DropDownList ID="drpSitioSeleccionado" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvListaHallazgos" runat="server" AutoGenerateColumns="true" />
<asp:Button ID="btnReporteHallazgos" runat="server" Text="<%$ Resources:Idioma, btnReporteHallazgos %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server">
<asp:Label ID="lblSitios" runat="server" Text="Motivos de incumplimiento por sitio" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true" />
</asp:Panel>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosInCumplimientoPorAreaySitio, ComAlvozoReportes" />
</asp:View>
</asp:MultiView>
</asp:Content>
