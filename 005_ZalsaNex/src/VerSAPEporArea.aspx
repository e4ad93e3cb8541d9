<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.VerSAPEporArea" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreasSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblVerSAPE" runat="server" Text="<%$ Resources:Idioma, lblReporteSAPEPorArea %>" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="Seleccione un área" />
<asp:DropDownList ID="drpAreas" runat="server" AutoPostBack="true" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinión del auditor" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="(obligatoria)" />
<asp:Button ID="btnguardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="RI" />
<asp:BoundField DataField="TextoriesgoInherente" HeaderText="Riesgo inherente" />
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorNivelRR") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="valorProteccion" HeaderText="PE" />
<asp:BoundField DataField="textoProteccionExistente" HeaderText="<%$ Resources:Idioma, lblProteccionExistente %>" />
<asp:BoundField DataField="valorriesgoresidual" HeaderText="RR" />
<asp:BoundField DataField="textoRiesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvSemaforo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorArea, ComAlvozoReportes" />
</asp:Content>
