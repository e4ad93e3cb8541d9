<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ComparativoRiesgoResidual" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdArea" runat="server" Text='<%# Eval("idArea") %>' /><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorProRI_AC") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorProRR_AC") %>' /><asp:Label ID="lblColorRRPruebas" runat="server" Visible="false" Text='<%# Eval("colorProRR") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
<asp:BoundField DataField="proRI" HeaderText="RI" />
<asp:BoundField DataField="textoProRI_AC" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="proPE" HeaderText="PE etapa 5" />
<asp:BoundField DataField="ProRR_AC" HeaderText="RR etapa 5" />
<asp:BoundField DataField="textoProRR_AC" HeaderText="Riesgo residual etapa 5" />
<asp:BoundField DataField="descripcionProRango" HeaderText="Rango" />
<asp:BoundField DataField="proPorcentajeCumplimiento" HeaderText="% exactitud" />
<asp:BoundField DataField="valorProRR" HeaderText="RR etapa 7" />
<asp:BoundField DataField="descripcionProRR" HeaderText="Riesgo residual etapa 7" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGrafica" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaComparativoConsolidadoArea, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
