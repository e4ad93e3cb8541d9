<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarRespuesta" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblBCP" runat="server" Text="BCP" />
<asp:Label ID="lblidRespuesta" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEditarParametrosMonitoreo" runat="server" Text="Editar parametros monitoreo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblCheck" runat="server" Text="Check" />
<asp:GridView ID="gvRespuesta" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdRespuesta" runat="server" /><asp:Label ID="lblIdRespuestaEmpresa" runat="server" /><asp:Label ID="lblIdDescripcion" runat="server" /><asp:Label ID="lblIdDescripcionA" runat="server" /><asp:TextBox ID="txtTextoRespuesta" runat="server" /><asp:TextBox ID="txtAbreviaturaR" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
