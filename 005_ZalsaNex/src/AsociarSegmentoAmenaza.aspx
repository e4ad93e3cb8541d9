<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AsociarSegmentoAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdAgente" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblAsociarAmenazaSegmento" runat="server" Text="Asociar segmentos a la amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNombreAmenaza" runat="server" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" />
<asp:Label ID="lblNombreAgente" runat="server" Text="<%$ Resources:Idioma, lblNombreAgente %>" />
<asp:Label ID="lblDescripcionAgente" runat="server" />
<asp:Label ID="lblSegmento" runat="server" Text="<%$ Resources:Idioma, lblSegmento %>" />
<asp:Label ID="lblNoSegmentos" runat="server" Visible="false" />
<asp:GridView ID="gvListaSegmentos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idSegmento" HeaderText="Código" />
<asp:BoundField DataField="nombreSegmento" HeaderText="Segmento" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSegmento" runat="server" /><asp:Label ID="lblIdAmenazaSegmento" runat="server" Text='<%# Eval("idEstudioAmenazaSegmento") %>' Visible="false" /><asp:Label ID="lblIdAgente" runat="server" Text='<%# Eval("idAgente") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" Visible="false" />
<asp:Button ID="btnMantenimientoSegmentos" runat="server" Text="Mantenimiento de segmentos" />
</asp:Content>
