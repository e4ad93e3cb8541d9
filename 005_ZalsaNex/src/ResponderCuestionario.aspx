<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResponderCuestionario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioOficina" runat="server" />
<asp:Label ID="lblIdMonitoreo" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblTecnicaseleccionada" runat="server" Text="Tecnicaseleccionada" />
<asp:Label ID="lblSitioSeleccionado" runat="server" Text="Sitio seleccionado" />
<asp:Label ID="lblSitiosTerminados" runat="server" Text="Sitios terminados" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccion un sitio" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaTecnica" runat="server" Text="Seleccion una tecnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvControlesRespuesta" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:Label ID="lblIdRespuestaEmpresa" runat="server" /><asp:Label ID="lblValorRespuesta" runat="server" /><asp:LinkButton ID="lnkAsignarMotivos" runat="server" Text="Asignar motivos" /><asp:Label ID="lblIdTecnicaAuditoriaControl" runat="server" /><asp:TextBox ID="txtComentario" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="Guardar respuesta" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:Content>
