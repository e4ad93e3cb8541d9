<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DistribucionDeControlesEnObjetivos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblDistribucionControlesEnObjetivos" runat="server" Text="Distribucion controles en objetivos" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblObjetivos" runat="server" Text="<%$ Resources:Idioma, lblObjetivos %>" />
<asp:GridView ID="gvListaobjetivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" /><asp:CheckBox ID="chkObjetivo" runat="server" /><asp:Label ID="lblColor" runat="server" /><asp:CheckBox ID="chkSeleccionarObjetivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarObjetivo_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoControles" runat="server" Text="No controles" />
<asp:Label ID="lblControles" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" /><asp:CheckBox ID="chkObjetivo" runat="server" /><asp:CheckBox ID="chkControl" runat="server" /><asp:CheckBox ID="chkSeleccionarObjetivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarObjetivo_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<table id="tblControl" runat="server">
<tr><td>
<asp:Label ID="lblIdControl" runat="server" />
<asp:Label ID="lblClaseControl" runat="server" Text="<%$ Resources:Idioma, lblClaseControl %>" />
<asp:Label ID="lblTipoControl" runat="server" Text="<%$ Resources:Idioma, lblTipoControl %>" />
<asp:TextBox ID="txtIdControl" runat="server" />
<asp:TextBox ID="txtClaseControl" runat="server" />
<asp:TextBox ID="txtTipoControl" runat="server" />
<asp:TextBox ID="txtDescripcionControl" runat="server" />
<asp:TextBox ID="txtDetalleControl" runat="server" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:Content>
