<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MetodoDelphy" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblNumParticipantes" runat="server" Text="Num participantes" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblMetodoDelphy" runat="server" Text="Metodo delphy" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:Label ID="lblNumeroParticipantes" runat="server" Text="Numero participantes" />
<asp:TextBox ID="txtNumeroParticipantes" runat="server" />
<asp:RequiredFieldValidator ID="rfvNumeroParticipantes" runat="server" ControlToValidate="txtNumeroParticipantes" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvNumeroParticipantes" runat="server" ControlToValidate="txtNumeroParticipantes" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:GridView ID="gvRiesgos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblContadorRiesgo" runat="server" /><asp:Label ID="lblIdEstudioCategoria" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvDelphy" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdEstudioCategoria" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnEvaluar" runat="server" Text="Evaluar" />
<asp:Button ID="btnCalcularDatos" runat="server" Text="Calcular datos" />
</asp:Content>
