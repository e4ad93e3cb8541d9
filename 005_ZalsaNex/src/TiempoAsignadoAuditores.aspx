<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TiempoAsignadoAuditores" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tiempo asignado a los auditores" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Text="por etapa y por auditor" />
<asp:Label ID="lblNivelInforme" runat="server" Text="Informe" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Tiempo asignado" />
<asp:Label ID="lblSeleccioneRangoFechas" runat="server" Text="Rango de fechas" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechainicial" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarinicial" runat="server" />
<asp:CompareValidator ID="cvtxtFechainicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechaInicial" runat="server" Text="Fecha inicial obligatoria" />
<asp:TextBox ID="txtFechaFinal" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioFinal" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendariofinal" runat="server" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaFinalObligatoria" runat="server" Text="Fecha final obligatoria" />
<asp:Button ID="btnGuardarFiltroFechas" runat="server" Text="Filtrar" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Por etapa" Value="0" /><asp:MenuItem Text="Por auditor" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvEnvioAlertas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEnvioAlertasRI" runat="server">
<asp:Label ID="lblSeleccioneEtapa" runat="server" Text="Etapa" />
<asp:DropDownList ID="drpEtapa" runat="server" />
<asp:DropDownList ID="drpReportesRPorTipoAuditoria" runat="server" />
<asp:Button ID="btnReportesRI" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwEnvioAlertasAA" runat="server">
<asp:Label ID="lblNoInfoAuditoresAsignados" runat="server" Visible="false" />
<asp:Button ID="btnReportesRI0" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
