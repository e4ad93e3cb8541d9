<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEscenariosObjetivosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblAmenazasObjetivos" runat="server" Text="Amenazas objetivos" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpEscenarios" runat="server" AutoPostBack="true" />
<asp:Label ID="lblAmenazasSinRelacionar" runat="server" Text="Amenazas sin relacionar" />
<asp:Label ID="AmenazasNoRelacionadas" runat="server" Text="<%$ Resources:Idioma, AmenazasNoRelacionadas %>" />
<asp:GridView ID="gvListaObjetivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblRelacionado" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:Content>
