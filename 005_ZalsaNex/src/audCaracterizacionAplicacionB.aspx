<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audCaracterizacionAplicacionB" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdAplicacion" runat="server" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblCaracterizacionAplicacion" runat="server" Text="Caracterizacion aplicacion" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNormatividad" runat="server" Text="Normatividad" />
<asp:Label ID="lblInterna" runat="server" Text="Interna" />
<asp:Label ID="lblExterna" runat="server" Text="<%$ Resources:Idioma, lblExterna %>" />
<asp:TextBox ID="txtInterna" runat="server" />
<asp:CustomValidator ID="cvInterna" runat="server" ControlToValidate="txtInterna" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtExterna" runat="server" />
<asp:CustomValidator ID="cvExterna" runat="server" ControlToValidate="txtExterna" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblIndicador" runat="server" Text="Indicador" />
<asp:Label ID="lblDependenciaUsuaria" runat="server" Text="Dependencia usuaria" />
<asp:TextBox ID="txtIndicador" runat="server" />
<asp:CustomValidator ID="cvIndicador" runat="server" ControlToValidate="txtIndicador" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNoArea" runat="server" Text="No area" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdEstudioArea" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAreas" runat="server" Text="Areas" />
<asp:LinkButton ID="lnkAnterior" runat="server" Text="Anterior" />
<asp:Label ID="lblAnterior" runat="server" Text="<%$ Resources:Idioma, lblAnterior %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
