<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RelacionAmenazasRiesgosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Relacion amenazas riesgos" />
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblNombreCategoria" runat="server" Text="Nombre categoria" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblAmenazasElegibles" runat="server" Text="Amenazas elegibles" />
<asp:Label ID="lblAmenazasSeleccionadas" runat="server" Text="Amenazas seleccionadas" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:Label ID="lblNoAmenaza" runat="server" Text="No amenaza" />
<asp:GridView ID="gvListaAmenazasRiesgo" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSeleccion" runat="server" /><asp:Label ID="lblIdAmenaza" runat="server" /><asp:CheckBox ID="chkSeleccionarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarAmenaza_CheckedChanged" /><asp:Label ID="lblIdRiesgoAmenaza" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDescripcionAmenaza" runat="server" />
<asp:Button ID="btnAsignarAmenazaTodas" runat="server" Text="Asignar amenaza todas" />
<asp:Button ID="btnAsignarAmenaza" runat="server" Text="Asignar amenaza" />
<asp:Button ID="btnDesasignarAmenaza" runat="server" Text="Desasignar amenaza" />
<asp:Button ID="btnDesasignarAmenazaTodas" runat="server" Text="Desasignar amenaza todas" />
<asp:GridView ID="gvCategoriaAmenazaEstudio" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdAmenaza" runat="server" /><asp:Label ID="lblIdRiesgoAmenaza" runat="server" /><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkDesmarcarAmenaza_CheckedChanged" /><asp:Label ID="lblIdRiesgoAmenazaEstudio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoAmenazas" runat="server" Text="Mantenimiento amenazas" />
<asp:Button ID="btnMantenimientoRelaciones" runat="server" Text="Mantenimiento relaciones" />
</asp:Content>
