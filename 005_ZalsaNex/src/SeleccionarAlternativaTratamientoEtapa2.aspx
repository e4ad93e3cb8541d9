<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionarAlternativaTratamientoEtapa2" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblSeleccionAlternativaTAmenaza" runat="server" Text="Seleccion alternativa t amenaza" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:GridView ID="gvListaAmenazas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColor" runat="server" /><asp:CheckBox ID="chkAmenaza" runat="server" /><asp:Label ID="lblValorRiesgo" runat="server" /><asp:Label ID="lblSeleccion" runat="server" /><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblTerminado" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblSinRiesgo" runat="server" Text="Sin riesgo" />
<asp:Label ID="lblEscenarioSinAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEscenarioSinAmenaza %>" />
<asp:Label ID="lblSinSeleccion" runat="server" Text="Sin seleccion" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:CheckBoxList ID="chkAlternativa" runat="server" />
<asp:Label ID="lblAlternativa" runat="server" Text="Alternativa" />
<asp:Button ID="btnGuardarAlternativa" runat="server" Text="<%$ Resources:Idioma, btnGuardarAlternativa %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReportes" runat="server" Text="Reportes" />
</asp:Content>
