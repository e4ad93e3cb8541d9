<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRIAgenteGenerador" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPagina" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRIAgente" runat="server" Text="Perfil de riesgo inherente por agente generador" />
<asp:GridView ID="gvPerfilRIAgente" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAgente" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreAgente" HeaderText="Agente generador" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="significadoRiesgo" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaRiesgoInherentePorAgente" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaRiesgoInherentePorAgente, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
