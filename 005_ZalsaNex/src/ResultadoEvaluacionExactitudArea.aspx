<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionExactitudArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Exactitud por área" />
<asp:Label ID="lblSeleccioneunArea" runat="server" Text="Seleccione un área" />
<asp:DropDownList ID="drpAreaSeleccionada" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" MaxLength="4000" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="* Campo obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por sitio" Value="0" /><asp:MenuItem Text="Hallazgos" Value="1" /><asp:MenuItem Text="Motivos de no conformidad" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporAreaSitio" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporSitio" runat="server">
<asp:Label ID="lblResumenCumplimiento" runat="server" Text="Resumen de la exactitud por sitio" />
<asp:GridView ID="gvListaSitio" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdSitio" runat="server" Text='<%# Eval("idSitio") %>' /><asp:Label ID="colorPEEtapa7" runat="server" Visible="false" Text='<%# Eval("colorProPE") %>' /><asp:Label ID="colorRREtapa7" runat="server" Visible="false" Text='<%# Eval("colorProRR") %>' /><asp:Label ID="colorPEEtapa5" runat="server" Visible="false" Text='<%# Eval("colorProPE_AC") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreSitio" HeaderText="Sitio" />
<asp:BoundField DataField="proPE" HeaderText="PE etapa 5" />
<asp:BoundField DataField="descripcionProPE_AC" HeaderText="Protección etapa 5" />
<asp:BoundField DataField="proPuntajeMaximo" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="proPorcentajeCumplimiento" HeaderText="% exactitud" />
<asp:BoundField DataField="valorProPE" HeaderText="PE etapa 7" />
<asp:BoundField DataField="descripcionProPE" HeaderText="Protección etapa 7" />
<asp:BoundField DataField="valorProRR" HeaderText="RR etapa 7" />
<asp:BoundField DataField="descripcionProRR" HeaderText="Riesgo residual etapa 7" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaSitio" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionAreaArea, ComAlvozoReportes" />
<asp:Button ID="btnReporteResumenSitio" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwHallazgos" runat="server">
<asp:Label ID="lblHallazgosSubtitulo" runat="server" Text="Hallazgos por sitio" />
<asp:Label ID="lblSeleccioneunSitio" runat="server" Text="Seleccione un sitio" />
<asp:DropDownList ID="drpSitioSeleccionado" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvListaHallazgos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idHallazgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionHallazgo" HeaderText="Hallazgo" />
<asp:BoundField DataField="causas" HeaderText="Causas" />
<asp:BoundField DataField="recomendaciones" HeaderText="Recomendaciones" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporteHallazgo" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server">
<asp:Label ID="lblSitios" runat="server" Text="Sitios" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Panel>
<telerik:ReportViewer ID="rvGraficaMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionAreaMotivo, ComAlvozoReportes" />
</asp:View>
</asp:MultiView>
</asp:Content>
