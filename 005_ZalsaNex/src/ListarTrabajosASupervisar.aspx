<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTrabajosASupervisar" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Seguimiento de los trabajos del plan" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaTrabajos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="NombreTrabajoAuditoria" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblEstado %>">
<ItemTemplate><asp:Label ID="lblTrabajoAuditoria" runat="server" Text='<%# Eval("idTrabajoAuditoria") %>' Visible="false" /><asp:Label ID="lblestadoseguimiento" runat="server" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField HeaderText="Detallado">
<ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("respondido") %>' Visible="false" /><asp:Label ID="lblRespondido" runat="server" /><asp:Label ID="lblResponder" runat="server" Visible="false" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkAgregar" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idTrabajoAuditoria") %>' Text="Registrar seguimiento" />
<asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idTrabajoAuditoria") %>' Text="<%$ Resources:Idioma, lblVer %>" />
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
