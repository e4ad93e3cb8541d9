<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.FactorPonderacionCategoriaTotal" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdModeloRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Exposición al riesgo por factor y categoría" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblProcesoAuditado" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblCategoria" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblFactorRiesgo" runat="server" Text="Factor riesgo" />
<asp:GridView ID="gvMatriz" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2" Text="Resultados por factor" />
<asp:ListItem Value="3" Text="Resultados por categoría" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
