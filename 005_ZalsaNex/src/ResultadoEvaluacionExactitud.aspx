<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionExactitud" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblVerSAPE" runat="server" Text="Exactitud por sitio y amenaza" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccione un sitio" />
<asp:DropDownList ID="drpSitioSeleccionado" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" MaxLength="4000" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="* Campo obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por amenaza" Value="0" /><asp:MenuItem Text="Motivos de no conformidad" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionPorSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumen de la exactitud" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" Text='<%# Eval("idAmenaza") %>' /><asp:Label ID="colorPEEtapa7" runat="server" Visible="false" Text='<%# Eval("colorPEEtapa7") %>' /><asp:Label ID="colorRREtapa7" runat="server" Visible="false" Text='<%# Eval("colorRREtapa7") %>' /><asp:Label ID="colorPEEtapa5" runat="server" Visible="false" Text='<%# Eval("colorPEEtapa5") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="valorProteccion" HeaderText="PE etapa 5" />
<asp:BoundField DataField="PEEtapa5" HeaderText="Protección etapa 5" />
<asp:BoundField DataField="puntajeMaximoPosible" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="porcentajeCumplimiento" HeaderText="% exactitud" />
<asp:BoundField DataField="idProteccionExistente" HeaderText="PE etapa 7" />
<asp:BoundField DataField="PEEtapa7" HeaderText="Protección etapa 7" />
<asp:BoundField DataField="idRiesgoResidual" HeaderText="RR etapa 7" />
<asp:BoundField DataField="RREtapa7" HeaderText="Riesgo residual etapa 7" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaResultadoAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionPorAmenaza, ComAlvozoReportes" />
<asp:Button ID="btnReporteResultadosAmenazasySitio" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:GridView ID="gvMotivos" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:BoundField DataField="Motivo" HeaderText="Motivo" />
<asp:BoundField DataField="Veces" HeaderText="Veces" />
<asp:BoundField DataField="porcentaje" HeaderText="%" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaResultadoMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionPorMotivo, ComAlvozoReportes" />
<asp:Button ID="btnReporteEstadisticaMotivos" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
