<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadosEvaluacionporAreaConsolidado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblCategoriasSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResultadosporAreaConsolidado" runat="server" Text="Resultados consolidados por área" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Visible="false" />
<asp:Button ID="btnguardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por área" Value="0" /><asp:MenuItem Text="Motivos de incumplimiento" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionporSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumen del cumplimiento" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><%# Eval("IdArea") %><asp:Label ID="lblColorPE" runat="server" Visible="false" Text='<%# Eval("ColorProteccion") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("ColorRiesgoResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="NombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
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
<telerik:ReportViewer ID="rvAmenazasCumplimiento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaSitiosCumplimientoPorAreaConsolidada, ComAlvozoReportes" />
<asp:Button ID="btnReporteResultadosAmenazasySitio" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server">
<asp:Label ID="lblAreas" runat="server" Text="<%$ Resources:Idioma, lblAreas %>" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true" />
</asp:Panel>
<telerik:ReportViewer ID="rvMotivos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaMotivosInCumplimientoPorAreaConsolidada, ComAlvozoReportes" />
</asp:View>
</asp:MultiView>
</asp:Content>
