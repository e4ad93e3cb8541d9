<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CuestionarioCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdRespuesta" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:DropDownList ID="drpCaracteristica" runat="server" AutoPostBack="true" />
<asp:Label ID="SinRespuesta" runat="server" Text="Sin respuesta" />
<asp:GridView ID="gvCuestionario" runat="server" AutoGenerateColumns="true" DataKeyNames="idCuestionario">
<Columns>
<asp:TemplateField><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" /><asp:Label ID="lblRespuesta" runat="server" /><asp:TextBox ID="txtComentario" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="Guardar respuesta" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
