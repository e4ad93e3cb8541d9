<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEmpresasAuditadas" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblProgramacionVisitas" runat="server" Text="Cuestionarios de las entidades" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Entidades por auditar" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblSector" runat="server" Text="<%$ Resources:Idioma, lblSector %>" />
<asp:DropDownList ID="drpSectores" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvEmpresas" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreEmpresa" HeaderText="Entidad" />
<asp:BoundField DataField="nombreSector" HeaderText="Sector" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>">
<ItemTemplate><asp:Label ID="lblRespondido" runat="server" /><asp:Label ID="lblidEmpresaAuditada" runat="server" Text='<%# Eval("idEmpresa") %>' Visible="false" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idEmpresa") %>' Text="<%$ Resources:Idioma, lblResponder %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
