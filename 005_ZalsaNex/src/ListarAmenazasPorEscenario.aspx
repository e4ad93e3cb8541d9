<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAmenazasPorEscenario" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblContador" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEvaluarProteccion" runat="server" Text="Evaluar la protección ofrecida por escenario" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:GridView ID="gvListaEscenarios" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="<%$ Resources:Idioma, lblEscenario %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblTerminado %>"><ItemTemplate><asp:Label ID="lblTerminado" runat="server" /><asp:Label ID="lblEstado" runat="server" Visible="false" Text='<%# Eval("terminado") %>' /><asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" Text='<%# Eval("idEstudioEscenario") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idEstudioEscenario") %>' Text="<%$ Resources:Idioma, lblAmenazas %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblDatosEscenario" runat="server" />
<asp:Label ID="lblNoAmenaza" runat="server" Visible="false" />
<asp:GridView ID="gvLitaAmenazas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblProteccionExistente %>"><ItemTemplate><asp:Label ID="lblTerminado" runat="server" /><asp:Label ID="lblEstadoAmenaza" runat="server" Visible="false" Text='<%# Eval("seleccionado") %>' /><asp:Label ID="lblidEstudioAmenaza" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenaza") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idEstudioAmenaza") %>' Text="<%$ Resources:Idioma, lblEvaluacion %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
