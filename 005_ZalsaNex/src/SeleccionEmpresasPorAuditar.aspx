<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionEmpresasPorAuditar" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblProgramacionVisitas" runat="server" Text="Selección de entidades por auditar" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Entidades del plan" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblSector" runat="server" Text="<%$ Resources:Idioma, lblSector %>" />
<asp:DropDownList ID="drpSectores" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvEmpresas" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idEmpresa" HeaderText="Id" />
<asp:BoundField DataField="nombreEmpresa" HeaderText="Entidad" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblSeleccionar %>">
<ItemTemplate><asp:CheckBox ID="ChkSeleccionaEmpresa" runat="server" /><asp:Label ID="lblIdEmpresa" runat="server" Text='<%# Eval("empresaseleccionplan") %>' Visible="false" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
