<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRISegmento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdAgente" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRISegmento" runat="server" Text="Perfil de riesgo inherente por segmento" />
<asp:Label ID="lblNoSegmento" runat="server" Text="El agente no tiene segmentos con amenazas en el estudio." Visible="false" />
<asp:GridView ID="gvPerfilRISegmento" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idSegmento" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreSegmento" HeaderText="<%$ Resources:Idioma, lblSegmento %>" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="significadoRiesgo" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaRiesgoInherentePorSegmento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaRiesgoInherentePorSegmento, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
