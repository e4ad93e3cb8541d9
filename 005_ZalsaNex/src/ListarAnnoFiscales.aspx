<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAnnoFiscales" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblAgrega" runat="server" Text="Agrega" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:MultiView ID="mvAnnoFiscal" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblListaAnnoFiscal" runat="server" Text="Lista anno fiscal" />
<asp:Label ID="lblAnnoFiscales" runat="server" Text="Anno fiscales" />
<asp:GridView ID="gvAnnoFiscal" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnAgregarAnnoFiscal" runat="server" Text="Agregar anno fiscal" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Deficion tipo impacto" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoFechas" runat="server" Text="No fechas" />
<asp:Label ID="lblAnnoFiscal" runat="server" Text="<%$ Resources:Idioma, lblAnnoFiscal %>" />
<asp:TextBox ID="txtAnnoFiscal" runat="server" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtFechaInicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendarioinicial" />
<asp:Calendar ID="Calendarinicial" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtFechainicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaInicio" runat="server" Text="Txt fecha inicio" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarotro" runat="server" Text="Adicionarotro" />
</asp:View>
</asp:MultiView>
</asp:Content>
