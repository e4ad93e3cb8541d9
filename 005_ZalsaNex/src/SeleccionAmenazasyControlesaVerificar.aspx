<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionAmenazasyControlesaVerificar" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreasSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblAreaSeleccionada" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTituloMayor" runat="server" Text="Amenazas y controles a verificar" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpAreas" runat="server" AutoPostBack="true" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" />
<asp:TemplateField HeaderText="Id"><ItemTemplate><%# Eval("idAmenaza") %><asp:Label ID="lblidEstudioAmenaza" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenaza") %>' /><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorNivelRR") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="Valor RI" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:BoundField DataField="valorProteccion" HeaderText="Valor PE" />
<asp:BoundField DataField="ProteccionExistente" HeaderText="Protección existente" />
<asp:BoundField DataField="valorriesgoresidual" HeaderText="Valor RR" />
<asp:BoundField DataField="riesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControlesSeleccionados" runat="server" Text="Controles a verificar" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="true" />
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Sitios, amenazas y controles</asp:ListItem><asp:ListItem Value="3">Sitios, amenazas y controles (resumido)</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
