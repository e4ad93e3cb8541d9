<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditores" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeCierraEtapa" runat="server" Text="Mensaje cierra etapa" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblAuditoriaCerrada" runat="server" Text="Auditoria cerrada" />
<asp:Label ID="lblAuditoriaTerminada" runat="server" Text="Auditoria terminada" />
<asp:Label ID="lblEtapasAuditoria" runat="server" Text="Etapas auditoria" />
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvListaAvanceAuditor" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:TextBox ID="txtHorasReales" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:GridView ID="gvListaEtapas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:TextBox ID="txtHorasReales" runat="server" /><asp:Label ID="lblIdEtapa" runat="server" /><asp:Label ID="lblHorasReales" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btncerrarE5" runat="server" Text="Cerrar e" />
<asp:Button ID="btncerrarE6" runat="server" Text="Cerrar e" />
<asp:Button ID="btncerrarE7" runat="server" Text="Cerrar e" />
</asp:Content>
