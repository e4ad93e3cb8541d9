<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarHallazgosdeAuditoriaporSitio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblescenariosnoTerminados" runat="server" Text="Escenariosno terminados" />
<asp:Label ID="lblTerminado" runat="server" Text="<%$ Resources:Idioma, lblTerminado %>" />
<asp:Label ID="lblTieneRecomendacion" runat="server" Text="Tiene recomendacion" />
<asp:Label ID="lblTienValidacion" runat="server" Text="Tien validacion" />
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<asp:Label ID="lblNoGeneraNingunHallazgoPruebas" runat="server" Text="No genera ningun hallazgo pruebas" />
<asp:Panel ID="PanelHallazgos" runat="server" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpSitioPrueba" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoHallazgosPruebas" runat="server" Text="No hallazgos pruebas" />
<asp:GridView ID="gvListaHallazgosPruebas" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblResponder" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
