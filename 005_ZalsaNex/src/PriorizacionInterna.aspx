<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PriorizacionInterna" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" Visible="false" />
<asp:Label ID="lblIdModeloRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Priorización del trabajo de auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblProcesoAuditado" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal">
<Items><asp:MenuItem Text="Nivel de seguridad" Value="0" /><asp:MenuItem Text="Exposición al riesgo" Value="1" /></Items>
</asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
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
<telerik:ReportViewer ID="rvFactoresNivSegsi" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosCuestionarioNivSegProceso, ComAlvozoReportes" />
<asp:Button ID="btnreporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="Tab2" runat="server">
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblFactorRiesgo" runat="server" Text="<%$ Resources:Idioma, lblFactor %>" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2" Text="Resultados de exposición al riesgo por factor" />
<asp:ListItem Value="3" Text="Resultados de exposición al riesgo por categoría" />
</asp:DropDownList>
<asp:Button ID="btnReporteExpoRiesgo" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
