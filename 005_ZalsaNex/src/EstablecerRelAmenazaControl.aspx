<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelAmenazaControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdAmenaza" runat="server" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstablecerRelAmenazaControl" runat="server" Text="Establecer rel amenaza control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRelacionExito" runat="server" Text="<%$ Resources:Idioma, lblRelacionExito %>" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:Label ID="lblNoControl" runat="server" Text="No control" />
<asp:GridView ID="gvListaControl" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
