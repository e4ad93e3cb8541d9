<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacionCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:GridView ID="gvListaCriterio" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><asp:Label ID="lblIdCriterio" runat="server" Text='<%# Eval("idCriterio") %>' /><asp:Label ID="colorProteccion" runat="server" Visible="false" Text='<%# Eval("colorProteccion") %>' /><asp:Label ID="colorResidual" runat="server" Visible="false" Text='<%# Eval("colorResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="nombreCriterio" HeaderText="Característica" />
<asp:BoundField DataField="Pmp" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="Puntos" HeaderText="Puntos" />
<asp:BoundField DataField="Porcentaje" HeaderText="%" />
<asp:BoundField DataField="valorProteccion" HeaderText="PE" />
<asp:BoundField DataField="descripcionProteccion" HeaderText="Protección existente" />
<asp:BoundField DataField="valorResidual" HeaderText="RR" />
<asp:BoundField DataField="descripcionResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvGraficaCriterio" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.GraficaEvaluacionCriterio, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
