<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluarProteccionOfrecida" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" />
<asp:Label ID="lblNoExisteControl" runat="server" Text="<%$ Resources:Idioma, lblNoExisteControl %>" />
<asp:Label ID="lblSeleccionRealizadaCosto" runat="server" Text="Seleccion realizada costo" />
<asp:Label ID="lblSeleccionRealizadaBeneficio" runat="server" Text="Seleccion realizada beneficio" />
<asp:Label ID="lblExisteEvaluacionAmenaza" runat="server" Text="Existe evaluacion amenaza" />
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" />
<asp:Label ID="lblIdControl" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEvaluarProteccion" runat="server" Text="Evaluar proteccion" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:Label ID="lblTituloHallazgo" runat="server" Text="Titulo hallazgo" />
<asp:Label ID="lblHallazgo" runat="server" Text="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:Label ID="lblDatosControl" runat="server" Text="Datos control" />
<asp:TextBox ID="txtDescripcionControl" runat="server" />
<asp:TextBox ID="txtDetalleControl" runat="server" />
<asp:Label ID="lblProteccionOfrecida" runat="server" Text="<%$ Resources:Idioma, lblProteccionOfrecida %>" />
<asp:Label ID="lblProteccionExistente" runat="server" Text="<%$ Resources:Idioma, lblProteccionExistente %>" />
<asp:Label ID="lblAnillos" runat="server" Text="Anillos" />
<asp:Label ID="lblCumpleAnillos" runat="server" Text="Cumple anillos" />
<asp:Label ID="lblPromedioClase" runat="server" Text="Promedio clase" />
<asp:Label ID="lblCalificacionMinima" runat="server" Text="Calificacion minima" />
<asp:Label ID="lblCalificacionPromedio" runat="server" Text="Calificacion promedio" />
<asp:Label ID="lblCalificacion" runat="server" Text="<%$ Resources:Idioma, lblCalificacion %>" />
<asp:Label ID="lblEficiencia" runat="server" Text="Eficiencia" />
<asp:Label ID="lblCosto" runat="server" Text="<%$ Resources:Idioma, lblCosto %>" />
<asp:Label ID="lblBeneficio" runat="server" Text="<%$ Resources:Idioma, lblBeneficio %>" />
<asp:Label ID="lblRelacion" runat="server" Text="<%$ Resources:Idioma, lblRelacion %>" />
<asp:RadioButtonList ID="rblCosto" runat="server" AutoPostBack="true" />
<asp:RadioButtonList ID="rblBeneficio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblBeneficioCosto" runat="server" Text="<%$ Resources:Idioma, lblBeneficioCosto %>" />
<asp:RequiredFieldValidator ID="rfvCosto" runat="server" ControlToValidate="rblCosto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCosto" runat="server" Text="Seleccion costo" />
<asp:Label ID="lblNoControl" runat="server" Text="No control" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoExistenFrecuencias" runat="server" Text="No existen frecuencias" />
<asp:Label ID="lblSeleccionFrecuencia" runat="server" Text="Seleccion frecuencia" />
<asp:RequiredFieldValidator ID="rfvBeneficio" runat="server" ControlToValidate="rblBeneficio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionBeneficio" runat="server" Text="Seleccion beneficio" />
<asp:CheckBox ID="chkNoTieneControl" runat="server" Text="No tiene control" AutoPostBack="true" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkControl_CheckedChanged" /><asp:Label ID="lblIdFrecuencia" runat="server" /><asp:DropDownList ID="drpFrecuencia" runat="server" /><asp:Label ID="lblTieneControlEscenario" runat="server" /><asp:Label ID="lblSeleccion" runat="server" /><asp:Label ID="lblTipoControl" runat="server" /><asp:Label ID="lblValorClase" runat="server" /><asp:Label ID="lblIdEstudioAmenazaControl" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoFrecuencia" runat="server" Text="Mantenimiento frecuencia" />
<asp:Button ID="btnGuardarNohayControl" runat="server" Text="Guardar nohay control" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:Content>
