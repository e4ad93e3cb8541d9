<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.GenerarCuestionarios" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblGenerarCuestionarios" runat="server" Text="Generar cuestionarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:DropDownList ID="drpTipoAuditoria" runat="server" AutoPostBack="true" />
<asp:Label ID="lblfactoressinrespuesta" runat="server" Visible="false" />
<asp:DropDownList ID="drpfactoressinrta" runat="server" Visible="false" />
<asp:Button ID="btnRespuestas" runat="server" Text="Respuestas" CausesValidation="false" Visible="false" />
<asp:Label ID="lblNoSeleccion" runat="server" Text="<%$ Resources:Idioma, lblNoSeleccion %>" Visible="false" />
<asp:Label ID="lblNoCategorias" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Panel ID="PanelContFactores" runat="server">
<asp:Label ID="lblMensajeObliga" runat="server" Text="La suma de las ponderaciones debe ser 100" Visible="false" />
<asp:Label ID="lblFactoresElegibles" runat="server" Text="Factores elegibles" />
<asp:Label ID="lblFactoresSeleccionados" runat="server" Text="Factores seleccionados" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoElegibles" runat="server" Visible="false" />
<asp:Label ID="lblNoSeleccionados" runat="server" Visible="false" />
<asp:GridView ID="gvListaFactoresRiesgo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdFactorRiesgo" runat="server" Text='<%# Eval("idFactorRiesgo") %>' Visible="false" /><asp:CheckBox ID="chkSeleccionarFactorRiesgo" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idFactorRiesgo" HeaderText="Código" />
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:BoundField DataField="ponderacionFactor" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDescripcionFactorRiesgo" runat="server" Visible="false" />
<asp:Button ID="btnAsignarFactoresTodos" runat="server" Text="Asignar todos" />
<asp:Button ID="btnAsignarFactor" runat="server" Text="Asignar factor" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" Visible="false" />
<asp:Button ID="btnDesasignarFactor" runat="server" Text="Desasignar factor" />
<asp:Button ID="btnDesasignarFactoresTodos" runat="server" Text="Desasignar todos" />
<asp:GridView ID="gvFactorRiesgoElegido" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdFactorRiesgo" runat="server" Text='<%# Eval("idFactorRiesgo") %>' Visible="false" /><asp:CheckBox ID="chkDesmarcarAmenaza" runat="server" OnCheckedChanged="chkDesmarcarAmenaza_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idFactorRiesgo" HeaderText="Código" />
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblPonderacion %>"><ItemTemplate><asp:TextBox ID="txtPonderacion" runat="server" Text='<%# Eval("ponderacionFactor") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtSumapondElegidos" runat="server" ReadOnly="true" />
</asp:Panel>
<asp:Button ID="btnMantenimientoFactoresRiesgo" runat="server" CausesValidation="false" />
<asp:Button ID="btnReporteTiposAud" runat="server" Text="Ver cuestionario" CausesValidation="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
