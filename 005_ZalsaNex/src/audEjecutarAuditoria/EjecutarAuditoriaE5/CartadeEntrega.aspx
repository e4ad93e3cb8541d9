<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CartadeEntrega" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdCarta" runat="server" />
<asp:Label ID="lblIdSitioSeleccionado" runat="server" />
<asp:Label ID="lblIdEstudioArea" runat="server" />
<asp:Label ID="lblFechaCorte" runat="server" Text="Fecha corte" />
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<asp:Label ID="lblSitio" runat="server" Text="Sitio" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblFechaCorteEnCarta" runat="server" Text="Fecha corte en carta" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Datos origen" Value="0" /><asp:MenuItem Text="Datos destino" Value="1" /><asp:MenuItem Text="Texto carta" Value="2" /><asp:MenuItem Text="Valida informe" Value="3" /></Items></asp:Menu>
<asp:MultiView ID="mvCartaEntrega" runat="server" ActiveViewIndex="0">
<asp:View ID="vwDatosOrigen" runat="server">
<asp:Label ID="lblCiudadOrigen" runat="server" Text="<%$ Resources:Idioma, lblCiudadOrigen %>" />
<asp:TextBox ID="txtCiudadOrigen" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCiudadOrigen" runat="server" ControlToValidate="txtCiudadOrigen" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCiudadOrigenObligatoria" runat="server" Text="Ciudad origen obligatoria" />
<asp:Label ID="lblFechaOrigen" runat="server" Text="Fecha origen" />
<asp:TextBox ID="txtFechaorigen" runat="server" />
<asp:Button ID="btnFechaOrigen" runat="server" Text="Fecha origen" />
<asp:Calendar ID="calendarFechaOrigen" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtFechaorigen" runat="server" ControlToValidate="txtFechaorigen" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaorigen" runat="server" Text="Txt fechaorigen" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaorigen" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblNombreRemitente" runat="server" Text="Nombre remitente" />
<asp:DropDownList ID="drpAuditor" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvtxtNombreRemitente" runat="server" ControlToValidate="drpAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtNombreRemitente" runat="server" Text="Txt nombre remitente" />
<asp:Label ID="lblNoUsuarios" runat="server" Text="No usuarios" />
<asp:Label ID="lblCodigoNoValidoUsuarios" runat="server" Text="Codigo no valido usuarios" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarios" runat="server" Text="Debe seleccionar criterio usuarios" />
<asp:Label ID="lblBuscar1" runat="server" Text="Buscar" />
<asp:RadioButtonList ID="rblCriterioUsuarios" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuarios" runat="server" />
<asp:Button ID="btnBuscarUsuarios" runat="server" Text="Buscar usuarios" />
<asp:Label ID="lblcargoRemitente" runat="server" Text="Cargo remitente" />
<asp:DropDownList ID="drpCargoRemitente" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpCargoRemitente" runat="server" ControlToValidate="drpCargoRemitente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoRemitenteObligatorio" runat="server" Text="Cargo remitente obligatorio" />
<asp:Label ID="lblNombreGrupoAuditor" runat="server" Text="Nombre grupo auditor" />
<asp:TextBox ID="txtNombreGrupoAuditor" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreGrupoAuditor" runat="server" ControlToValidate="txtNombreGrupoAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreGrupoAuditorObligatorio" runat="server" Text="Nombre grupo auditor obligatorio" />
<asp:Button ID="btnGuardarDatosOrigen" runat="server" Text="Guardar datos origen" />
</asp:View>
<asp:View ID="vwDatosDestino" runat="server">
<asp:Label ID="lblDestinatario" runat="server" Text="<%$ Resources:Idioma, lblDestinatario %>" />
<asp:DropDownList ID="drpPara" runat="server" />
<asp:Label ID="lblCargoDestinatario" runat="server" Text="Cargo destinatario" />
<asp:DropDownList ID="drpCargo" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvfdrpCargo" runat="server" ControlToValidate="drpCargo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="drpCargoObligatorio" runat="server" Text="Cargo obligatorio" />
<asp:Button ID="btnMantenimientoCargos" runat="server" Text="Mantenimiento cargos" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblDebeSeleccionarCriterio" runat="server" Text="Debe seleccionar criterio" />
<asp:Label ID="lblNoCargos" runat="server" Text="No cargos" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="Buscar cargos" />
<asp:Label ID="lblNombresDestinatario" runat="server" Text="Nombres destinatario" />
<asp:DropDownList ID="drpNombresDestinatario" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpNombresDestinatario" runat="server" ControlToValidate="drpNombresDestinatario" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpNombresDestinatarioobligatorio" runat="server" Text="Drp nombres destinatarioobligatorio" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Mantenimiento funcionarios" />
<asp:Label ID="lblCiudad" runat="server" Text="<%$ Resources:Idioma, lblCiudad %>" />
<asp:TextBox ID="txtCiudad" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCiudad" runat="server" ControlToValidate="txtCiudad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtCiudad" runat="server" Text="Txt ciudad" />
<asp:Label ID="lblEstadoInforme" runat="server" Text="<%$ Resources:Idioma, lblEstadoInforme %>" />
<asp:DropDownList ID="drpEstadoInforme" runat="server" />
<asp:Button ID="btnGuardarDatosDestino" runat="server" Text="Guardar datos destino" />
</asp:View>
<asp:View ID="vwTextoCarta" runat="server">
<asp:Label ID="lblFraseCortesia" runat="server" Text="Frase cortesia" />
<asp:DropDownList ID="drpFraseCortesia" runat="server" />
<asp:Label ID="lblParrafoInicial" runat="server" Text="Parrafo inicial" />
<asp:TextBox ID="txtParrafoInicial" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtParrafoInicial" runat="server" ControlToValidate="txtParrafoInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtParrafoInicialObliga" runat="server" Text="Txt parrafo inicial obliga" />
<asp:Label ID="lblobjetivoEvaluacionCI" runat="server" Text="Objetivo evaluacion CI" />
<asp:TextBox ID="txtobjetivoEvaluacionCI" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtobjetivoEvaluacionCI" runat="server" ControlToValidate="txtobjetivoEvaluacionCI" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtobjetivoEvaluacionCIobliga" runat="server" Text="Txtobjetivo evaluacion c iobliga" />
<asp:Label ID="lblFraseDespedida" runat="server" Text="Frase despedida" />
<asp:DropDownList ID="drpFraseDespedida" runat="server" />
<asp:Label ID="lblPeriodoRevisado" runat="server" Text="Periodo revisado" />
<asp:TextBox ID="txtPeriodoRevisado" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtPeriodoRevisado" runat="server" ControlToValidate="txtPeriodoRevisado" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtPeriodoRevisadoObliga" runat="server" Text="Txt periodo revisado obliga" />
<asp:RegularExpressionValidator ID="rvNumerosPeriodoRevisado" runat="server" ControlToValidate="txtPeriodoRevisado" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Button ID="btnGuardarTextoCarta" runat="server" Text="Guardar texto carta" />
</asp:View>
<asp:View ID="vwValidaInforme" runat="server">
<asp:Label ID="lblValidadoCon" runat="server" Text="Validado con" />
<asp:DropDownList ID="drpCargoValidacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreValidadoCon" runat="server" ControlToValidate="drpCargoValidacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreValidadoConObligatorio" runat="server" Text="Nombre validado con obligatorio" />
<asp:Button ID="btnMantenimientoCargos0" runat="server" Text="Mantenimiento cargos" />
<asp:Label ID="lblCodigoNoValido0" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblDebeSeleccionarCriterio0" runat="server" Text="Debe seleccionar criterio" />
<asp:Label ID="lblNoCargos0" runat="server" Text="No cargos" />
<asp:Label ID="lblBuscar0" runat="server" Text="Buscar" />
<asp:RadioButtonList ID="rblCriterio0" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio0" runat="server" />
<asp:Button ID="btnBuscarCargos0" runat="server" Text="Buscar cargos" />
<asp:Label ID="lblFechaValidacionInforme" runat="server" Text="Fecha validacion informe" />
<asp:TextBox ID="txtFechaValidacionInforme" runat="server" />
<asp:Button ID="btnCalendarioValidacion" runat="server" Text="Calendario validacion" />
<asp:Calendar ID="CalendarValidacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvFechaValidaInforme" runat="server" ControlToValidate="txtFechaValidacionInforme" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaValidaInformeobligatoria" runat="server" Text="Fecha valida informeobligatoria" />
<asp:CompareValidator ID="cvFechaValidacionInforme" runat="server" ControlToValidate="txtFechaValidacionInforme" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardarValidacionInforme" runat="server" Text="Guardar validacion informe" />
<asp:Button ID="btnImprimirCartaentrega" runat="server" Text="Imprimir cartaentrega" />
</asp:View>
</asp:MultiView>
</asp:Content>
