<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConclusionCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:GridView ID="gvListaCriterio" runat="server" AutoGenerateColumns="true" DataKeyNames="idCriterio">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblTerminado" runat="server" /><asp:Label ID="lblSiNo" runat="server" /><asp:Label ID="colorProteccion" runat="server" /><asp:Label ID="colorResidual" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDescribeCaracteristica" runat="server" />
<asp:Label ID="lblopinionAuditor" runat="server" Text="Opinion auditor" />
<asp:TextBox ID="txtOpinionAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvConclusion" runat="server" ControlToValidate="txtOpinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
