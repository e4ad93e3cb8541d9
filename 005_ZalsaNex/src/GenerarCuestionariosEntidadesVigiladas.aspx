<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.GenerarCuestionariosEntidadesVigiladas" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblGenerarCuestionarios" runat="server" Text="Generar cuestionarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpSectores" runat="server" AutoPostBack="true" />
<asp:Panel ID="PanelContFactores" runat="server" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" />
<asp:Label ID="lblfactoressinrespuesta" runat="server" Text="Factoressinrespuesta" />
<asp:DropDownList ID="drpfactoressinrta" runat="server" />
<asp:Button ID="btnRespuestas" runat="server" Text="Respuestas" />
<asp:Label ID="lblNoReporte" runat="server" Text="No reporte" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoCategorias" runat="server" Text="No categorias" />
<asp:Label ID="lblMensajeObliga" runat="server" Text="Mensaje obliga" />
<asp:Label ID="lblFactoresElegibles" runat="server" Text="Factores elegibles" />
<asp:Label ID="lblFactoresSeleccionados" runat="server" Text="Factores seleccionados" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoElegibles" runat="server" Text="No elegibles" />
<asp:Label ID="lblNoSeleccionados" runat="server" Text="No seleccionados" />
<asp:GridView ID="gvListaFactoresRiesgo" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdFactorRiesgo" runat="server" /><asp:CheckBox ID="chkSeleccionarFactorRiesgo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDescripcionFactorRiesgo" runat="server" />
<asp:Button ID="btnAsignarFactoresTodos" runat="server" Text="Asignar factores todos" />
<asp:Button ID="btnAsignarFactor" runat="server" Text="Asignar factor" />
<asp:Button ID="btnDesasignarFactor" runat="server" Text="Desasignar factor" />
<asp:Button ID="btnDesasignarFactoresTodos" runat="server" Text="Desasignar factores todos" />
<asp:GridView ID="gvFactorRiesgoElegido" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdFactorRiesgo" runat="server" /><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" AutoPostBack="true" OnCheckedChanged="chkDesmarcarAmenaza_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:TextBox ID="txtPonderacion" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblmensajepondFactores" runat="server" Text="Mensajepond factores" />
<asp:TextBox ID="txtSumapondElegidos" runat="server" />
<asp:Button ID="btnMantenimientoFactoresRiesgo" runat="server" Text="Mantenimiento factores riesgo" />
<asp:Button ID="btnReporteTiposAud" runat="server" Text="Reporte tipos aud" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
