<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAreasCartaporArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblCarta" runat="server" Text="Carta" />
<asp:GridView ID="gvAreas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblRespondido" runat="server" /><asp:Label ID="lblEstudioareaSeleccionada" runat="server" /><asp:Label ID="lblAccionHacer" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
