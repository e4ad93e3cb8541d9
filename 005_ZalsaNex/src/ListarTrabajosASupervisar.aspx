<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarTrabajosASupervisar" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Panel ID="Panel1" runat="server" />
<asp:GridView ID="gvListaTrabajos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblRespondido" runat="server" /><asp:Label ID="lblResponder" runat="server" /><asp:Label ID="lblestadoseguimiento" runat="server" /><asp:Label ID="lblTrabajoAuditoria" runat="server" /><asp:LinkButton ID="lnkAgregar" runat="server" Text="Agregar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoSeguimiento" runat="server" Text="<%$ Resources:Idioma, lblNoSeguimiento %>" />
<asp:Label ID="lblProcesoAuditado" runat="server" Text="Proceso auditado" />
<asp:GridView ID="gvSeguimientos" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Content>
