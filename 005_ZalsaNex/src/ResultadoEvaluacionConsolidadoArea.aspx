<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionConsolidadoArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" MaxLength="4000" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="* Campo obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultados por área" Value="0" /><asp:MenuItem Text="Motivos de no conformidad" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionPorSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Exactitud consolidada por área" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdArea" runat="server" Text='<%# Eval("idArea") %>' /><asp:Label ID="colorPEEtapa7" runat="server" Visible="false" Text='<%# Eval("colorProPE") %>' /><asp:Label ID="colorRREtapa7" runat="server" Visible="false" Text='<%# Eval("colorProRR") %>' /><asp:Label ID="colorPEEtapa5" runat="server" Visible="false" Text='<%# Eval("colorProPE_AC") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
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
<telerik:ReportViewer ID="rvGraficaConsolidadoArea" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaConsolidadoArea, ComAlvozoReportes" />
<asp:Button ID="btnReporteConsolidadoArea" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="View1" runat="server">
<asp:Panel ID="panelcontGrilla" runat="server">
<asp:Label ID="lblSitios" runat="server" Text="Motivos por área" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Panel>
<telerik:ReportViewer ID="rvGraficaMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionAreaMotivo, ComAlvozoReportes" />
<asp:Button ID="Button1" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" Visible="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
