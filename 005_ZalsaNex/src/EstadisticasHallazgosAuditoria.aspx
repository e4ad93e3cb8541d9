<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstadisticasHallazgosAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Text="Tipo responsabilidad" />
<asp:Label ID="lblNivelInforme" runat="server" Text="Nivel informe" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultadospor sitioyamenaza" />
<asp:Label ID="lblSeleccioneRangoFechas" runat="server" Text="Seleccione rango fechas" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechainicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendarioinicial" />
<asp:Calendar ID="Calendarinicial" runat="server" />
<asp:CompareValidator ID="cvtxtFechainicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechaInicial" runat="server" Text="Obligafecha inicial" />
<asp:TextBox ID="txtFechaFinal" runat="server" />
<asp:Button ID="btnCalendarioFinal" runat="server" Text="Calendario final" />
<asp:Calendar ID="Calendariofinal" runat="server" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaFinalObligatoria" runat="server" Text="Fecha final obligatoria" />
<asp:Button ID="btnGuardarFiltroFechas" runat="server" Text="Guardar filtro fechas" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Envio alertas RI" Value="0" /><asp:MenuItem Text="Envio alertas AA" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvEnvioAlertas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEnvioAlertasRI" runat="server">
<asp:Label ID="lblSeleccioneEtapa" runat="server" Text="Seleccione etapa" />
<asp:DropDownList ID="drpEtapa" runat="server" />
<asp:DropDownList ID="drpReportesRPorTipoAuditoria" runat="server" />
<asp:Button ID="btnReportesRI" runat="server" Text="Reportes RI" />
</asp:View>
<asp:View ID="vwEnvioAlertasAA" runat="server">
<asp:Label ID="lblNoInfoAuditoresAsignados" runat="server" Text="No info auditores asignados" />
<asp:Button ID="btnReportesRI0" runat="server" Text="Reportes RI" />
<asp:Label ID="lblNoInfo" runat="server" Text="No info" />
</asp:View>
</asp:MultiView>
</asp:Content>
