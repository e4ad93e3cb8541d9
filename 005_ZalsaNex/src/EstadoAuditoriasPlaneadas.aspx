<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstadoAuditoriasPlaneadas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Text="Tipo responsabilidad" />
<asp:Label ID="lblNivelInforme" runat="server" Text="Nivel informe" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstadoauditoriasplaneadas" runat="server" Text="<%$ Resources:Idioma, lblEstadoauditoriasplaneadas %>" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" />
<asp:Panel ID="PanelContenido" runat="server">
<asp:Label ID="lblSeleccioneAnnoFiscal" runat="server" Text="Seleccione anno fiscal" />
<asp:DropDownList ID="drpAnnofiscal" runat="server" />
<asp:Label ID="lblSeleccioneRangoFechas" runat="server" Text="Seleccione rango fechas" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechainicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendarioinicial" />
<asp:Calendar ID="Calendarinicial" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechainicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechainicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechaInicial" runat="server" Text="Obligafecha inicial" />
<asp:TextBox ID="txtFechaFinal" runat="server" />
<asp:Button ID="btnCalendarioFinal" runat="server" Text="Calendario final" />
<asp:Calendar ID="Calendariofinal" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaFinalObligatoria" runat="server" Text="Fecha final obligatoria" />
<asp:Button ID="btnGuardarFiltroFechas" runat="server" Text="Guardar filtro fechas" />
<asp:GridView ID="gvListaTrabajosVsAuditorias" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:Panel>
</asp:Content>
