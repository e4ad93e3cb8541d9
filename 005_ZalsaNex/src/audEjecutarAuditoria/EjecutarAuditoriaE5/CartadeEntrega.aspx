<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CartadeEntrega" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCarta" runat="server" Visible="false" />
<asp:Label ID="lblIdSitioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<asp:Label ID="lblFechaCorte" runat="server" Visible="false" />
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Carta de entrega" />
<asp:Label ID="lblSitio" runat="server" />
<asp:Label ID="lblArea" runat="server" />
<asp:Label ID="lblFechaCorteEnCarta" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Datos origen" Value="0" /><asp:MenuItem Text="Datos destino" Value="1" /><asp:MenuItem Text="Texto carta" Value="2" /><asp:MenuItem Text="Validación informe" Value="3" /></Items></asp:Menu>
<asp:MultiView ID="mvCartaEntrega" runat="server" ActiveViewIndex="0">
<asp:View ID="vwDatosOrigen" runat="server">
<asp:Label ID="lblCiudadOrigen" runat="server" Text="<%$ Resources:Idioma, lblCiudadOrigen %>" />
<asp:TextBox ID="txtCiudadOrigen" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCiudadOrigen" runat="server" ControlToValidate="txtCiudadOrigen" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCiudadOrigenObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblFechaOrigen" runat="server" Text="Fecha origen" />
<asp:TextBox ID="txtFechaorigen" runat="server" />
<asp:Button ID="btnFechaOrigen" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="calendarFechaOrigen" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvtxtFechaorigen" runat="server" ControlToValidate="txtFechaorigen" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaorigen" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaorigen" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblNombreRemitente" runat="server" Text="Remitente" />
<asp:DropDownList ID="drpAuditor" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvtxtNombreRemitente" runat="server" ControlToValidate="drpAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtNombreRemitente" runat="server" Visible="false" />
<asp:Label ID="lblNoUsuarios" runat="server" Visible="false" />
<asp:Label ID="lblCodigoNoValidoUsuarios" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarios" runat="server" Visible="false" />
<asp:Label ID="lblBuscar1" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioUsuarios" runat="server"><asp:ListItem Value="descripcion">Nombre</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuarios" runat="server" />
<asp:Button ID="btnBuscarUsuarios" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblcargoRemitente" runat="server" Text="<%$ Resources:Idioma, lblCargoRemitente %>" />
<asp:DropDownList ID="drpCargoRemitente" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpCargoRemitente" runat="server" ControlToValidate="drpCargoRemitente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoRemitenteObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblNombreGrupoAuditor" runat="server" Text="Grupo auditor" />
<asp:TextBox ID="txtNombreGrupoAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreGrupoAuditor" runat="server" ControlToValidate="txtNombreGrupoAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreGrupoAuditorObligatorio" runat="server" Visible="false" />
<asp:Button ID="btnGuardarDatosOrigen" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwDatosDestino" runat="server">
<asp:Label ID="lblDestinatario" runat="server" Text="<%$ Resources:Idioma, lblDestinatario %>" />
<asp:DropDownList ID="drpPara" runat="server"><asp:ListItem Value="1" Text="<%$ Resources:Idioma, lblSr %>" /><asp:ListItem Value="2" Text="<%$ Resources:Idioma, lblDr %>" /></asp:DropDownList>
<asp:Label ID="lblCargoDestinatario" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargo" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvfdrpCargo" runat="server" ControlToValidate="drpCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="drpCargoObligatorio" runat="server" Visible="false" />
<asp:Button ID="btnMantenimientoCargos" runat="server" Text="<%$ Resources:Idioma, lblCargos %>" CausesValidation="false" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterio" runat="server" Visible="false" />
<asp:Label ID="lblNoCargos" runat="server" Visible="false" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="descripcion">Nombre</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblNombresDestinatario" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpNombresDestinatario" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpNombresDestinatario" runat="server" ControlToValidate="drpNombresDestinatario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpNombresDestinatarioobligatorio" runat="server" Visible="false" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Funcionarios" CausesValidation="false" />
<asp:Label ID="lblCiudad" runat="server" Text="<%$ Resources:Idioma, lblCiudad %>" />
<asp:TextBox ID="txtCiudad" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCiudad" runat="server" ControlToValidate="txtCiudad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtCiudad" runat="server" Visible="false" />
<asp:Label ID="lblEstadoInforme" runat="server" Text="<%$ Resources:Idioma, lblEstadoInforme %>" />
<asp:DropDownList ID="drpEstadoInforme" runat="server" />
<asp:Button ID="btnGuardarDatosDestino" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwTextoCarta" runat="server">
<asp:Label ID="lblFraseCortesia" runat="server" Text="<%$ Resources:Idioma, FraseCortesia %>" />
<asp:DropDownList ID="drpFraseCortesia" runat="server" />
<asp:Label ID="lblParrafoInicial" runat="server" Text="<%$ Resources:Idioma, ParrafoInicial %>" />
<asp:TextBox ID="txtParrafoInicial" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtParrafoInicial" runat="server" ControlToValidate="txtParrafoInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtParrafoInicialObliga" runat="server" Visible="false" />
<asp:Label ID="lblobjetivoEvaluacionCI" runat="server" />
<asp:TextBox ID="txtobjetivoEvaluacionCI" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtobjetivoEvaluacionCI" runat="server" ControlToValidate="txtobjetivoEvaluacionCI" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtobjetivoEvaluacionCIobliga" runat="server" Visible="false" />
<asp:Label ID="lblFraseDespedida" runat="server" Text="<%$ Resources:Idioma, FraseDespedida %>" />
<asp:DropDownList ID="drpFraseDespedida" runat="server" />
<asp:Label ID="lblPeriodoRevisado" runat="server" Text="<%$ Resources:Idioma, PeriodoRevisado %>" />
<asp:TextBox ID="txtPeriodoRevisado" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtPeriodoRevisado" runat="server" ControlToValidate="txtPeriodoRevisado" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtPeriodoRevisadoObliga" runat="server" Visible="false" />
<asp:RegularExpressionValidator ID="rvNumerosPeriodoRevisado" runat="server" ControlToValidate="txtPeriodoRevisado" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardarTextoCarta" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwValidaInforme" runat="server">
<asp:Label ID="lblValidadoCon" runat="server" Text="Validado con" />
<asp:DropDownList ID="drpCargoValidacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreValidadoCon" runat="server" ControlToValidate="drpCargoValidacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreValidadoConObligatorio" runat="server" Visible="false" />
<asp:Button ID="btnMantenimientoCargos0" runat="server" Text="<%$ Resources:Idioma, lblCargos %>" CausesValidation="false" />
<asp:Label ID="lblCodigoNoValido0" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterio0" runat="server" Visible="false" />
<asp:Label ID="lblNoCargos0" runat="server" Visible="false" />
<asp:Label ID="lblBuscar0" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio0" runat="server"><asp:ListItem Value="descripcion">Nombre</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio0" runat="server" />
<asp:Button ID="btnBuscarCargos0" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblFechaValidacionInforme" runat="server" Text="<%$ Resources:Idioma, FechaValidacionInforme %>" />
<asp:TextBox ID="txtFechaValidacionInforme" runat="server" />
<asp:Button ID="btnCalendarioValidacion" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarValidacion" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvFechaValidaInforme" runat="server" ControlToValidate="txtFechaValidacionInforme" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaValidaInformeobligatoria" runat="server" Visible="false" />
<asp:CompareValidator ID="cvFechaValidacionInforme" runat="server" ControlToValidate="txtFechaValidacionInforme" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardarValidacionInforme" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
<asp:Button ID="btnImprimirCartaentrega" runat="server" Text="<%$ Resources:Idioma, btnImprimir %>" CausesValidation="false" />
</asp:Content>
