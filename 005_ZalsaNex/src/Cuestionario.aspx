<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.Cuestionario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdRespuesta" runat="server" />
<asp:Label ID="lblIdPerfil" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:MultiView ID="mvCuestionario" runat="server" ActiveViewIndex="0">
<asp:View ID="vwCuestionario" runat="server">
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccion un sitio" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaTecnica" runat="server" Text="Seleccion una tecnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSinMotivo" runat="server" Text="Sin motivo" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="true" DataKeyNames="idCifra">
<Columns>
<asp:TemplateField><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:Label ID="lblIdRespuestaEmpresa" runat="server" /><asp:Label ID="lblValorRespuesta" runat="server" /><asp:Label ID="lblIdTecnicaAuditoriaControl" runat="server" /><asp:Label ID="lblIdCifraCritica" runat="server" /><asp:LinkButton ID="lnkAsignarMotivos" runat="server" Text="Asignar motivos" /><asp:TextBox ID="txtComentario" runat="server" /><asp:Label ID="lblDescripcionControl" runat="server" /><asp:Label ID="lblCifraC" runat="server" /><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="Guardar respuesta" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwMotivo" runat="server">
<asp:Label ID="lblSitioPrueba" runat="server" Text="Sitio prueba" />
<asp:Label ID="lblTecnicaAuditoria" runat="server" Text="Tecnica auditoria" />
<asp:Label ID="lblCifra" runat="server" Text="Cifra" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione motivo" />
<asp:Label ID="lblDebeSeleccionarMotivo" runat="server" Text="Debe seleccionar motivo" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdRespuestaEmpresa" runat="server" /><asp:Label ID="lblIdTecnicaAuditoriaControl" runat="server" /><asp:Label ID="lblIdCifraCritica" runat="server" /><asp:LinkButton ID="lnkAsignarMotivos" runat="server" Text="Asignar motivos" /><asp:TextBox ID="txtComentario" runat="server" /><asp:Label ID="lblDescripcionControl" runat="server" /><asp:Label ID="lblCifraC" runat="server" /><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Text="No motivos" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="Mantenimiento motivos" />
</asp:View>
</asp:MultiView>
</asp:Content>
