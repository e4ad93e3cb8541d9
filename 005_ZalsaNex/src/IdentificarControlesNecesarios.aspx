<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.IdentificarControlesNecesarios" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblEscenariosNoterminados" runat="server" Visible="false" />
<asp:Label ID="lblEscenarioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblIdentificarControlesNecesarios" runat="server" Text="Identificar los controles necesarios" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:DropDownList ID="drpEscenario" runat="server" AutoPostBack="true" />
<asp:Label ID="lblRelacionEstudioAmenazaControl" runat="server" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvAmenaza" runat="server" AutoGenerateColumns="false" DataKeyNames="idEstudioAmenaza">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" />
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblTerminado %>"><ItemTemplate><asp:Label ID="lblSiNo" runat="server" /><asp:Label ID="lblTerminado" runat="server" Visible="false" Text='<%# Eval("Terminado") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleAmenaza" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:CheckBox ID="chkNoTieneControl" runat="server" Text="La amenaza no tiene controles" AutoPostBack="true" />
<asp:Button ID="btnGuardarNohayControl" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" Enabled="false" />
<asp:Label ID="lblAmenazaSinControl" runat="server" Text="Si la amenaza no tiene controles, márquelo y guarde." />
<asp:Label ID="lblExitoNoHayControl" runat="server" Visible="false" />
<asp:Label ID="lblControles" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server">
<asp:ListItem Value="codigo" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:ListItem Value="descripcion" Text="<%$ Resources:Idioma, lblDescripcion %>" />
</asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" ValidationGroup="Buscar" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarControles" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" ValidationGroup="Buscar" />
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /><asp:Label ID="lblIdControl" runat="server" Visible="false" Text='<%# Eval("idControl") %>' /><asp:Label ID="lblSeleccion" runat="server" Visible="false" Text='<%# Eval("Seleccionado") %>' /><asp:Label ID="lblIdEstudioAmenazaControl" runat="server" Visible="false" Text='<%# Eval("EstudioAmenazaCtl") %>' /><asp:Label ID="lblIdAmenazaControl" runat="server" Visible="false" Text='<%# Eval("AmenazaCtl") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idControl" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
<asp:BoundField DataField="ClaseControl" HeaderText="Clase" />
<asp:BoundField DataField="TipoControl" HeaderText="<%$ Resources:Idioma, lblTipo %>" />
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleControl" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnMantenimientoControl" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="1" Text="<%$ Resources:Idioma, ReporteIdentificacionControlesPorAmenaza %>" />
<asp:ListItem Value="2" Text="<%$ Resources:Idioma, ReporteGuiaParaIdentificarAplicacionControlesPorEscenario %>" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
