<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTrabajosPlanAnual" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Trabajos del plan anual" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Visible="false" />
<asp:GridView ID="gvTrabajos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreTrabajo" HeaderText="Trabajo" />
<asp:BoundField DataField="fechaInicio" HeaderText="Inicio" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="fechaFin" HeaderText="Fin" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="cantidadAuditores" HeaderText="Auditores" />
<asp:BoundField DataField="costosPersonal" HeaderText="Costo" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idTrabajoAudCandidato") %>' Text="<%$ Resources:Idioma, lblVer %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
