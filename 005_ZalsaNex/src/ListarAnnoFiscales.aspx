<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAnnoFiscales" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblAgrega" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:MultiView ID="mvAnnoFiscal" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblListaAnnoFiscal" runat="server" Text="Lista anno fiscal" />
<asp:Label ID="lblAnnoFiscales" runat="server" Visible="false" />
<asp:GridView ID="gvAnnoFiscal" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="AnnoFiscal" HeaderText="<%$ Resources:Idioma, lblAnnoFiscal %>" />
<asp:BoundField DataField="FechaInicio" HeaderText="Fecha inicio" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="FechaFin" HeaderText="Fecha fin" DataFormatString="{0:dd/MM/yyyy}" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("AnnoFiscal") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarAnnoFiscal" runat="server" Text="Agregar año fiscal" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Año fiscal" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoFechas" runat="server" Text="La fecha inicial no corresponde al año fiscal." Visible="false" />
<asp:Label ID="lblAnnoFiscal" runat="server" Text="<%$ Resources:Idioma, lblAnnoFiscal %>" />
<asp:TextBox ID="txtAnnoFiscal" runat="server" />
<asp:Label ID="lblDescripcion" runat="server" Text="Fecha inicial" />
<asp:TextBox ID="txtFechaInicial" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendario" CausesValidation="false" />
<asp:Calendar ID="Calendarinicial" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rvtxtFechainicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaInicio" runat="server" Text="dd/mm/aaaa" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionarotro" runat="server" Text="Adicionar otro" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
