<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.VerFactoresSegunNivelSegAndEmpresaAud" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Factores según nivel de seguridad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Visible="false" />
<asp:GridView ID="gvFactores" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idFactorRiesgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:BoundField DataField="puntajeMaximo" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="puntajeobtenidoFactor" HeaderText="Puntaje obtenido" />
<asp:BoundField DataField="pesoobtenidoFactor" HeaderText="Peso obtenido" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvFactoresNivSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaResultadosCuestionarioNivSeg, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
