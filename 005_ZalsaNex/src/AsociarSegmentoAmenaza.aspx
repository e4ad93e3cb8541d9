<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsociarSegmentoAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblIdAgente" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblAsociarAmenazaSegmento" runat="server" Text="Asociar amenaza segmento" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreAmenaza" runat="server" Text="Nombre amenaza" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:Label ID="lblNombreAgente" runat="server" Text="<%$ Resources:Idioma, lblNombreAgente %>" />
<asp:Label ID="lblDescripcionAgente" runat="server" Text="Descripcion agente" />
<asp:Label ID="lblSegmento" runat="server" Text="<%$ Resources:Idioma, lblSegmento %>" />
<asp:Label ID="lblNoSegmentos" runat="server" Text="No segmentos" />
<asp:GridView ID="gvListaSegmentos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSegmento" runat="server" /><asp:Label ID="lblIdAmenazaSegmento" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnMantenimientoSegmentos" runat="server" Text="Mantenimiento segmentos" />
</asp:Content>
