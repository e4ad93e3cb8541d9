<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluarResultadosCumplimientoEtapaSeis" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioOficina" runat="server" Visible="false" />
<asp:Label ID="lblIdMonitoreo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="Evaluación de resultados de las pruebas de cumplimiento" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnaAmenaza %>" />
<asp:DropDownList ID="drpAmenaza" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvResultadosEvaluacion" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Puntaje máximo"><ItemTemplate><%# Eval("puntajeMaximoPosible") %><asp:Label ID="lblColorPE" runat="server" Visible="false" Text='<%# Eval("ColorProteccion") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("ColorRiesgoResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="puntajeObtenido" HeaderText="Puntaje obtenido" />
<asp:BoundField DataField="porcentajeCumplimiento" HeaderText="% cumplimiento" />
<asp:BoundField DataField="descripcionProteccionexistente" HeaderText="Protección existente" />
<asp:BoundField DataField="DescripcionRangoPorcentajeCumplimiento" HeaderText="Rango" />
<asp:BoundField DataField="descripcionRiesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControlesVerificados" runat="server" Text="Controles verificados" />
<asp:GridView ID="gvControlesRespuesta" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="lblHallazgoAuditoria" runat="server" />
<asp:Label ID="lblDescribeHallazgo" runat="server" />
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Evaluación del cumplimiento de los controles</asp:ListItem><asp:ListItem Value="3">Hallazgos de la evaluación</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:Content>
