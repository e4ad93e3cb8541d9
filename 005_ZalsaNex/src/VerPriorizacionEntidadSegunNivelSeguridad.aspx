<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.VerPriorizacionEntidadSegunNivelSeguridad" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Priorización de entidades según nivel de seguridad" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblSector" runat="server" Text="<%$ Resources:Idioma, lblSector %>" />
<asp:DropDownList ID="drpSectores" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoEmpresa" runat="server" Visible="false" />
<asp:GridView ID="gvEmpresas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="ranking" HeaderText="<%$ Resources:Idioma, lblRanking %>" />
<asp:BoundField DataField="nombreEmpresa" HeaderText="Entidad" />
<asp:BoundField DataField="puntajeMaximoPosible" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="puntajeObtenido" HeaderText="<%$ Resources:Idioma, lblPuntaje %>" />
<asp:BoundField DataField="porcentajeObtenido" HeaderText="<%$ Resources:Idioma, lblporcentaje %>" DataFormatString="{0:0.##}" />
<asp:BoundField DataField="nivelSeguridad" HeaderText="Nivel de seguridad" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idEmpresa") %>' Text="<%$ Resources:Idioma, lblVer %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvNivelesSeg" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaNivelSegRequerido, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
