<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionExactitud" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdPerfil" runat="server" />
<asp:Label ID="lblCategoriaSeleccionada" runat="server" Text="Categoria seleccionada" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblVerSAPE" runat="server" Text="Ver SAPE" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccion un sitio" />
<asp:DropDownList ID="drpSitioSeleccionado" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinion auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Resultadospor amenaza" Value="0" /><asp:MenuItem Text="Motivos incumplimiento" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvResultadoEvaluacionPorSitioAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwResultadosporAmenaza" runat="server">
<asp:Label ID="lblResumencumplimiento" runat="server" Text="Resumencumplimiento" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="colorPEEtapa7" runat="server" /><asp:Label ID="colorRREtapa7" runat="server" /><asp:Label ID="colorPEEtapa5" runat="server" /></ItemTemplate></asp:TemplateField>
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
<telerik:ReportViewer ID="rvGraficaResultadoAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionPorAmenaza, ComAlvozoReportes" />
<asp:Button ID="btnReporteResultadosAmenazasySitio" runat="server" Text="Reporte resultados amenazasy sitio" />
</asp:View>
<asp:View ID="vwMotivosIncumplimiento" runat="server">
<asp:Label ID="lblMotivosIncumplimiento" runat="server" Text="<%$ Resources:Idioma, lblMotivosIncumplimiento %>" />
<asp:GridView ID="gvMotivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaResultadoMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionPorMotivo, ComAlvozoReportes" />
<asp:Button ID="btnReporteEstadisticaMotivos" runat="server" Text="Reporte estadistica motivos" />
</asp:View>
</asp:MultiView>
</asp:Content>
