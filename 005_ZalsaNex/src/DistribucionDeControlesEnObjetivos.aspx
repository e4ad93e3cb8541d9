<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DistribucionDeControlesEnObjetivos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblDistribucionControlesEnObjetivos" runat="server" Text="Distribución de controles en objetivos" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblObjetivos" runat="server" Text="<%$ Resources:Idioma, lblObjetivos %>" />
<asp:GridView ID="gvListaobjetivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkObjetivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarObjetivo_CheckedChanged" /><asp:Label ID="lblIdEscenarioObjetivoEstudio" runat="server" Visible="false" Text='<%# Eval("idEscenarioObjetivoEstudio") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idObjetivo" HeaderText="Id" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="<%$ Resources:Idioma, lblObjetivos %>" />
<asp:BoundField DataField="idProteccionEmpresa" HeaderText="PE" />
<asp:BoundField DataField="proteccionExistente" HeaderText="Protección existente" />
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColor" runat="server" Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="riesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNoControles" runat="server" Visible="false" Text="No hay controles para el objetivo" />
<asp:Label ID="lblControles" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /><asp:Label ID="lblIdControl" runat="server" Visible="false" Text='<%# Eval("idControl") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<table id="tblControl" runat="server">
<tr><td><asp:Label ID="lblIdControl" runat="server" Text="Id" /></td><td><asp:TextBox ID="txtIdControl" runat="server" ReadOnly="true" /></td></tr>
<tr><td><asp:Label ID="lblClaseControl" runat="server" Text="<%$ Resources:Idioma, lblClaseControl %>" /></td><td><asp:TextBox ID="txtClaseControl" runat="server" ReadOnly="true" /></td></tr>
<tr><td><asp:Label ID="lblTipoControl" runat="server" Text="<%$ Resources:Idioma, lblTipoControl %>" /></td><td><asp:TextBox ID="txtTipoControl" runat="server" ReadOnly="true" /></td></tr>
<tr><td colspan="2"><asp:TextBox ID="txtDescripcionControl" runat="server" TextMode="MultiLine" ReadOnly="true" /></td></tr>
<tr><td colspan="2"><asp:TextBox ID="txtDetalleControl" runat="server" TextMode="MultiLine" ReadOnly="true" /></td></tr>
</table>
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="1">Objetivos de control por escenario</asp:ListItem><asp:ListItem Value="2">Controles que satisfacen objetivos de control</asp:ListItem><asp:ListItem Value="3">Consolidado PE por objetivos de control</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
