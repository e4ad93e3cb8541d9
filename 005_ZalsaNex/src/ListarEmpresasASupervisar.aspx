<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarEmpresasASupervisar" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Entidades por supervisar" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaEmpresas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="NombreEmpresa" HeaderText="Entidad" />
<asp:TemplateField HeaderText="Detallado">
<ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("respondido") %>' Visible="false" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idEmpresaSel") %>'><asp:Label ID="lblResponder" runat="server" /></asp:LinkButton>
<asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idEmpresaSel") %>' Text="<%$ Resources:Idioma, lblVer %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Label ID="lblNoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblProcesoAuditado" runat="server" Visible="false" />
<asp:GridView ID="gvSeguimientos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="fechaseguimiento" HeaderText="Fecha" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="porcentajeAvance" HeaderText="<%$ Resources:Idioma, lblPorcentajeAvance %>" />
<asp:BoundField DataField="descripcionAvance" HeaderText="<%$ Resources:Idioma, lblDescripcionAvance %>" />
<asp:BoundField DataField="comentarios" HeaderText="<%$ Resources:Idioma, lblComentarios %>" />
</Columns>
</asp:GridView>
</asp:Content>
