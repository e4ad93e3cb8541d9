<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluarResultadosCumplimientoEtapaSeis" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioOficina" runat="server" />
<asp:Label ID="lblIdMonitoreo" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccion un sitio" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnaAmenaza %>" />
<asp:DropDownList ID="drpAmenaza" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvResultadosEvaluacion" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorPE" runat="server" /><asp:Label ID="lblColorRR" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblControlesVerificados" runat="server" Text="Controles verificados" />
<asp:GridView ID="gvControlesRespuesta" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="lblHallazgoAuditoria" runat="server" Text="Hallazgo auditoria" />
<asp:Label ID="lblDescribeHallazgo" runat="server" Text="Describe hallazgo" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:Content>
