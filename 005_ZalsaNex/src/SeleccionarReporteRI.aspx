<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionarReporteRI" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPagina" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMedicionRiesgoInherente" runat="server" Text="Medición del riesgo inherente" />
<asp:Label ID="lblSeleccionReporteRI" runat="server" Text="Seleccione el reporte de riesgo inherente" />
<asp:RadioButtonList ID="rblReporteRI" runat="server">
<asp:ListItem Value="1" Text="<%$ Resources:Idioma, lblPorCategoria %>" />
<asp:ListItem Value="2" Text="<%$ Resources:Idioma, lblPorArea %>" />
<asp:ListItem Value="3" Text="<%$ Resources:Idioma, lblPorEscenario %>" />
</asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvSeleccionReporte" runat="server" ControlToValidate="rblReporteRI" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:Content>
