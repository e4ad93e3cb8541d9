<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRICategoriaRiesgoNivelTres" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdNivel" runat="server" Visible="false" />
<asp:Label ID="lblIdRiesgoAmenazaEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblIndicadoresRangoPerdida" runat="server" Text="Amenazas por rango de pérdida" />
<asp:Label ID="lblDatosCategoria" runat="server" Text="<%$ Resources:Idioma, lblDatosCategoria %>" />
<asp:Label ID="lblNombreCategoria" runat="server" Text="Categoría:" />
<asp:Label ID="lblCategoria" runat="server" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Número total de amenazas:" />
<asp:Label ID="lblAmenazas" runat="server" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo inherente:" />
<asp:Label ID="lblRiesgoInherente" runat="server" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" />
<asp:GridView ID="gvRangoPerdida" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idRango" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionRango" HeaderText="<%$ Resources:Idioma, lblRango %>" />
<asp:BoundField DataField="totalAmenazas" HeaderText="<%$ Resources:Idioma, lblTotalAmenazas %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idRango") %>' Text="<%$ Resources:Idioma, lblVer %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel3" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel3, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
