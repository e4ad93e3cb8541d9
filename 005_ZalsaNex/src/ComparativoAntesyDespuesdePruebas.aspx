<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ComparativoAntesyDespuesdePruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreasSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblcomparativo" runat="server" Text="Riesgo residual antes y después de las pruebas de cumplimiento" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><%# Eval("idArea") %><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("ColorNivelRR") %>' /><asp:Label ID="lblColorRRPruebas" runat="server" Visible="false" Text='<%# Eval("ColorRiesgoResidual") %>' /><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivelRI") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="Valor RI" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="ProteccionExistente" HeaderText="Protección existente" />
<asp:BoundField DataField="valorRiesgoResidual" HeaderText="Valor RR antes" />
<asp:BoundField DataField="RiesgoResidual" HeaderText="Riesgo residual antes" />
<asp:BoundField DataField="idProteccionE" HeaderText="PE después" />
<asp:BoundField DataField="porcentajeCumplimiento" HeaderText="% cumplimiento" />
<asp:BoundField DataField="idRiesgoResidual" HeaderText="Valor RR después" />
<asp:BoundField DataField="descripcionRiesgoResidual" HeaderText="Riesgo residual después" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvSemaforo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaComparativoRRAntesyDespuesPruebas, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
