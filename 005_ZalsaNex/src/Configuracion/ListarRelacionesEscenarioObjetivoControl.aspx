<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRelacionesEscenarioObjetivoControl" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblRelEscAplicacionObjCtrl" runat="server" Text="Escenarios de aplicación y objetivos de control" Visible="false" />
<asp:Label ID="lblRelEscTIObjCtrl" runat="server" Text="Escenarios de TI y objetivos de control" Visible="false" />
<asp:Label ID="lblRelEscITObjCtrl" runat="server" Text="Escenarios de IT y objetivos de control" Visible="false" />
<asp:Label ID="lblRelEscObjCtrl" runat="server" Text="Escenarios y objetivos de control" Visible="false" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblDescripcionEscenario" runat="server" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaRelEscenarioObjetivo" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idObjetivo" HeaderText="Objetivo de control" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idEscenarioObjetivo") %>' Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnEstablecerRelacion" runat="server" Text="Establecer relación" />
</asp:Content>
