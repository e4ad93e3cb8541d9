<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DefinirAlcance" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Seleccione tecnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblDescripcionTecnica" runat="server" Text="Descripcion tecnica" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvControl" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvAmenaza" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:GridView ID="gvEscenario" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvObjetivo" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
