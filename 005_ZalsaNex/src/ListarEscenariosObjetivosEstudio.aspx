<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEscenariosObjetivosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblAmenazasObjetivos" runat="server" Text="<%$ Resources:Idioma, lnkObjetivosControlAmenazas %>" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblAmenazasSinRelacionar" runat="server" Text="Hay amenazas del escenario sin objetivo de control." Visible="false" />
<asp:Label ID="AmenazasNoRelacionadas" runat="server" Visible="false" />
<asp:GridView ID="gvListaObjetivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idObjetivo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="<%$ Resources:Idioma, lblObjetivosControl %>" />
<asp:TemplateField HeaderText="Con amenazas"><ItemTemplate><asp:Label ID="lblRelacionado" runat="server" /><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("relacionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkRelacionar" runat="server" CommandName="RELACIONAR" CommandArgument='<%# Eval("idEscenarioObjetivoEstudio") %>' Text="<%$ Resources:Idioma, lblAmenazas %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="1" Text="Objetivos de control por escenario" />
<asp:ListItem Value="2" Text="Estadística de objetivos de control por escenario" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
