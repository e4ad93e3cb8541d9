<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConsolidadoSAPEporDependencia" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblVerSAPE" runat="server" Text="Ver SAPE" />
<asp:Label ID="lblopinionAuditor0" runat="server" Text="Opinion auditor" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:TextBox ID="txtopinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Button ID="btnguardarOpinionAuditor" runat="server" Text="Guardar opinion auditor" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Label ID="lblDependencias" runat="server" Text="Dependencias" />
<asp:GridView ID="gvListaDependencias" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" /><asp:Label ID="lblColorRR" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvSemaforo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaConsolidadoPEporDependencia, ComAlvozoReportes" />
</asp:Content>
