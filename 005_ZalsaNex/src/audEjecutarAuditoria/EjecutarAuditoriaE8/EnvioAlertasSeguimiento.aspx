<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstadisticasRecomendaciones" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Visible="false" />
<asp:Label ID="lblNivelInforme" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Estadísticas del seguimiento" />
<asp:Label ID="lblSeleccioneRangoFechas" runat="server" Text="Seleccione el rango de fechas" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechainicial" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarinicial" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechainicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechaInicial" runat="server" Text="* Obligatorio" />
<asp:TextBox ID="txtFechaFinal" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioFinal" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendariofinal" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaFinalObligatoria" runat="server" Text="* Obligatorio" />
<asp:Button ID="btnGuardarFiltroFechas" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Responsables de implantar" Value="0" /><asp:MenuItem Text="Auditores asignados" Value="1" /></Items></asp:Menu>
<asp:Label ID="lblSeleccioneEtapa" runat="server" Text="Seleccione la etapa" />
<asp:DropDownList ID="drpEtapa" runat="server" />
<asp:DropDownList ID="drpReportesRPorTipoAuditoria" runat="server"><asp:ListItem Value="1">Responsables con recomendaciones por vencer</asp:ListItem><asp:ListItem Value="2">Correos enviados</asp:ListItem></asp:DropDownList>
<asp:MultiView ID="mvEnvioAlertas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEnvioAlertasRI" runat="server">
<asp:Button ID="btnReportesRI" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEnvioAlertasAA" runat="server">
<asp:Label ID="lblNoInfoAuditoresAsignados" runat="server" Visible="false" />
<asp:Button ID="btnReportesRI0" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
