<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluarProteccionOfrecida" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" Visible="false" />
<asp:Label ID="lblNoExisteControl" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionRealizadaCosto" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionRealizadaBeneficio" runat="server" Visible="false" />
<asp:Label ID="lblExisteEvaluacionAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdControl" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEvaluarProteccion" runat="server" Text="Evaluar la protección ofrecida" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblEscenario" runat="server" />
<asp:Label ID="lblAmenaza" runat="server" />
<asp:Label ID="lblTituloHallazgo" runat="server" />
<asp:Label ID="lblHallazgo" runat="server" />
<asp:Label ID="lblDatosControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:TextBox ID="txtDescripcionControl" runat="server" ReadOnly="true" />
<asp:TextBox ID="txtDetalleControl" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblProteccionOfrecida" runat="server" Text="<%$ Resources:Idioma, lblProteccionOfrecida %>" />
<asp:Label ID="lblProteccionExistente" runat="server" />
<asp:Label ID="lblAnillos" runat="server" Text="Controles preventivos, detectivos y correctivos:" />
<asp:Label ID="lblCumpleAnillos" runat="server" />
<asp:Label ID="lblPromedioClase" runat="server" Text="Promedio de la clase de los controles" />
<asp:Label ID="lblCalificacionMinima" runat="server" Text="(mínimo 3,5):" />
<asp:Label ID="lblCalificacionPromedio" runat="server" Text="<%$ Resources:Idioma, lblCalificacion %>" />
<asp:Label ID="lblCalificacion" runat="server" />
<asp:Label ID="lblEficiencia" runat="server" Text="Eficiencia" />
<asp:Label ID="lblCosto" runat="server" Text="<%$ Resources:Idioma, lblCosto %>" />
<asp:Label ID="lblBeneficio" runat="server" Text="<%$ Resources:Idioma, lblBeneficio %>" />
<asp:Label ID="lblRelacion" runat="server" Text="<%$ Resources:Idioma, lblRelacion %>" />
<asp:RadioButtonList ID="rblCosto" runat="server" AutoPostBack="true" />
<asp:RadioButtonList ID="rblBeneficio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblBeneficioCosto" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvCosto" runat="server" ControlToValidate="rblCosto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCosto" runat="server" Text="Seleccione el costo de los controles" />
<asp:Label ID="lblNoControl" runat="server" Text="La amenaza no tiene controles identificados en el escenario." Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoExistenFrecuencias" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionFrecuencia" runat="server" Text="Marque los controles que se aplican y su frecuencia" />
<asp:RequiredFieldValidator ID="rfvBeneficio" runat="server" ControlToValidate="rblBeneficio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionBeneficio" runat="server" Text="Seleccione el beneficio de los controles" />
<asp:CheckBox ID="chkNoTieneControl" runat="server" Text="La amenaza no tiene controles" AutoPostBack="true" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkControl_CheckedChanged" /><asp:Label ID="lblIdControl" runat="server" Visible="false" Text='<%# Eval("idControl") %>' /><asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenaza") %>' /><asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenazaEscenario") %>' /><asp:Label ID="lblIdEstudioAmenazaControl" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenazaControl") %>' /><asp:Label ID="lblTieneControlEscenario" runat="server" Visible="false" Text='<%# Eval("tieneControl") %>' /><asp:Label ID="lblSeleccion" runat="server" Visible="false" Text='<%# Eval("tieneControl") %>' /><asp:Label ID="lblTipoControl" runat="server" Visible="false" Text='<%# Eval("idTipo") %>' /><asp:Label ID="lblValorClase" runat="server" Visible="false" Text='<%# Eval("valorClase") %>' /><asp:Label ID="lblIdFrecuencia" runat="server" Visible="false" Text='<%# Eval("idFrecuenciaAplicacion") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
<asp:BoundField DataField="tipoControl" HeaderText="<%$ Resources:Idioma, lblTipo %>" />
<asp:BoundField DataField="claseControl" HeaderText="Clase" />
<asp:TemplateField HeaderText="Frecuencia"><ItemTemplate><asp:DropDownList ID="drpFrecuencia" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoFrecuencia" runat="server" CausesValidation="false" />
<asp:Button ID="btnGuardarNohayControl" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" Visible="false" CausesValidation="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:Content>
