<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadosEstimaSeguridadPorTrabajoAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Nivel de seguridad del trabajo de auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblProcesoAuditado" runat="server" Visible="false" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:GridView ID="gvListaFactoresProceso" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:BoundField DataField="idFactorRiesgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:BoundField DataField="ponderacionFactor" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:BoundField DataField="PuntajeMaximoPosible" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="puntajeRta" HeaderText="Puntaje obtenido" />
<asp:BoundField DataField="pesoFactor" HeaderText="Peso obtenido" />
</Columns>
</asp:GridView>
<asp:Panel ID="Panel1" runat="server">
<telerik:ReportViewer ID="rvFactoresNivSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosCuestionarioNivSegProceso, ComAlvozoReportes" />
</asp:Panel>
<asp:Button ID="btnreporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
