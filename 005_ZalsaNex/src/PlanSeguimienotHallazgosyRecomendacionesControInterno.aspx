<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PlanSeguimienotHallazgosyRecomendacionesControInterno" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Text="Areass sin opinion" />
<asp:Label ID="lblareaSeleccionada" runat="server" Text="Area seleccionada" />
<asp:Label ID="lblEtapa" runat="server" Text="<%$ Resources:Idioma, lblEtapa %>" />
<asp:Label ID="lblrecomendacionSeleccionada" runat="server" Text="Recomendacion seleccionada" />
<asp:Label ID="lblIndexrecomendacionSeleccionada" runat="server" Text="Indexrecomendacion seleccionada" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblEstadoPestanna1" runat="server" Text="Estado pestanna" />
<asp:Label ID="lblEstadoPestanna2" runat="server" Text="Estado pestanna" />
<asp:Label ID="lblEstadoPestanna3" runat="server" Text="Estado pestanna" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTituloplanSeguimiento" runat="server" Text="Tituloplan seguimiento" />
<asp:Label ID="lblIdHallazgo" runat="server" />
<asp:Label ID="lblDescripcionHallazgo" runat="server" Text="Descripcion hallazgo" />
<asp:Label ID="lblDetalleHallazgo" runat="server" Text="Detalle hallazgo" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="lblTituloRecomendaciones0" runat="server" Text="Titulo recomendaciones" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:GridView ID="gvListaRecomendacionesSeleccionar" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblSi" runat="server" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Informacion general hallazgo" Value="0" /><asp:MenuItem Text="Responsables recomendacion" Value="1" /><asp:MenuItem Text="Auditor asignado" Value="2" /><asp:MenuItem Text="Responsables supervisar" Value="3" /></Items></asp:Menu>
<asp:MultiView ID="mvPlaneacionSeguimiento" runat="server" ActiveViewIndex="0">
<asp:View ID="vwInformacionGeneralHallazgo" runat="server">
<asp:Label ID="lblCausasHallazgo" runat="server" Text="<%$ Resources:Idioma, lblCausasHallazgo %>" />
<asp:TextBox ID="txtCausasHallazgo" runat="server" />
<asp:Label ID="lblDescripcionImpacto" runat="server" Text="Descripcion impacto" />
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:TextBox ID="txtDescripcionImpacto" runat="server" />
<asp:Label ID="lblTituloRecomendaciones" runat="server" Text="Titulo recomendaciones" />
<asp:GridView ID="gvListaRecomendaciones" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:View>
<asp:View ID="vwResponsablesRecomendacion" runat="server">
<asp:Label ID="lblTituloResponsablesImplantar" runat="server" Text="Titulo responsables implantar" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpAreaResponsableImplantar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpAreaResponsabledeImplantar" runat="server" ControlToValidate="drpAreaResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAreaResponsableImplantarObligatorio" runat="server" Text="Area responsable implantar obligatorio" />
<asp:Label ID="lblCodigoNoValidoAreaRI" runat="server" Text="Codigo no valido area RI" />
<asp:Label ID="lblDebeSeleccionarCriterioAreaRI" runat="server" Text="Debe seleccionar criterio area RI" />
<asp:Label ID="lblNoCargosAreaRI" runat="server" Text="No cargos area RI" />
<asp:Label ID="lblBuscarAreaRI" runat="server" Text="Buscar area RI" />
<asp:RadioButtonList ID="rblCriterioAreaRI" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAreaRI" runat="server" />
<asp:Button ID="btnBuscarCargosAreaRI" runat="server" Text="Buscar cargos area RI" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoResponsableImplantar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvdrpCargoResponsableImplantar" runat="server" ControlToValidate="drpCargoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpCargoResponsableImplantarobliga" runat="server" Text="Drp cargo responsable implantarobliga" />
<asp:Label ID="lblCodigoNoValidoCargoRI" runat="server" Text="Codigo no valido cargo RI" />
<asp:Label ID="lblDebeSeleccionarCriterioCargoRI" runat="server" Text="Debe seleccionar criterio cargo RI" />
<asp:Label ID="lblNoCargosRI" runat="server" Text="No cargos RI" />
<asp:Label ID="lblBuscarCargosRI" runat="server" Text="Buscar cargos RI" />
<asp:RadioButtonList ID="rblCriterioCargosRI" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioCargosRI" runat="server" />
<asp:Button ID="btnBuscarCargosRI" runat="server" Text="Buscar cargos RI" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpFuncionarioResponsableImplantar" runat="server" />
<asp:RequiredFieldValidator ID="rvdrpFuncionarioResponsableImplantar" runat="server" ControlToValidate="drpFuncionarioResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFuncionarioResponsableImplantarobliga" runat="server" Text="Funcionario responsable implantarobliga" />
<asp:Label ID="lblFechaCompromisoResponsableImplantar" runat="server" Text="Fecha compromiso responsable implantar" />
<asp:TextBox ID="txtFechaCompromisoResponsableImplantar" runat="server" />
<asp:Button ID="btnCalendarioCompromisoResponsableImplantar" runat="server" Text="Calendario compromiso responsable implantar" />
<asp:Calendar ID="CalendarCompromisoResponsableImplantar" runat="server" />
<asp:RequiredFieldValidator ID="rfvFechaCompromisoImplantar" runat="server" ControlToValidate="txtFechaCompromisoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:Button ID="btnGuardarResponsableImplantar" runat="server" Text="Guardar responsable implantar" />
</asp:View>
<asp:View ID="vwAuditorAsignado" runat="server">
<asp:Label ID="lblTituloAuditorSeguimiento" runat="server" Text="Titulo auditor seguimiento" />
<asp:Label ID="lblAuditorSeguimiento" runat="server" Text="Auditor seguimiento" />
<asp:DropDownList ID="drpAuditorSeguimiento" runat="server" AutoPostBack="true" />
<asp:Label ID="lblCargoAuditorSeguimiento" runat="server" Text="Cargo auditor seguimiento" />
<asp:DropDownList ID="drpCargoAuditorSeguimiento" runat="server" />
<asp:Label ID="lblFechaCompromisoAuditorSeguimiento" runat="server" Text="Fecha compromiso auditor seguimiento" />
<asp:TextBox ID="txtFechaCompromisoAuditorSeguimiento" runat="server" />
<asp:Button ID="btnCalendarioCompromisoAuditorSeguimiento" runat="server" Text="Calendario compromiso auditor seguimiento" />
<asp:Calendar ID="CalendarCompromisoAuditorSeguimiento" runat="server" />
<asp:RequiredFieldValidator ID="rfvFechaCompromisoAuditorAsignado" runat="server" ControlToValidate="txtFechaCompromisoAuditorSeguimiento" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label2" runat="server" Text="Label" />
<asp:Button ID="btnGuardarAuditorSeguimiento" runat="server" Text="Guardar auditor seguimiento" />
</asp:View>
<asp:View ID="vwResponsablesSupervisar" runat="server">
<asp:Label ID="lblTituloResponsablesSupervisar" runat="server" Text="Titulo responsables supervisar" />
<asp:Label ID="lblAreaResponsablesSupervisar" runat="server" Text="Area responsables supervisar" />
<asp:DropDownList ID="drpAreaResponsablesSupervisar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpAreaResponsablesSupervisar" runat="server" ControlToValidate="drpAreaResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label3" runat="server" Text="Label" />
<asp:Label ID="lblCodigoNoValidoAreaRS" runat="server" Text="Codigo no valido area RS" />
<asp:Label ID="lblDebeSeleccionarCriterioAreaRS" runat="server" Text="Debe seleccionar criterio area RS" />
<asp:Label ID="lblNoCargosAreaRS" runat="server" Text="No cargos area RS" />
<asp:Label ID="lblBuscarAreaRS" runat="server" Text="Buscar area RS" />
<asp:RadioButtonList ID="rblCriterioAreaRS" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAreaRS" runat="server" />
<asp:Button ID="btnBuscarCargosAreaRS" runat="server" Text="Buscar cargos area RS" />
<asp:Label ID="lblCargoResponsablesSupervisar" runat="server" Text="Cargo responsables supervisar" />
<asp:DropDownList ID="drpCargoResponsablesSupervisar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpCargoResponsablesSupervisar" runat="server" ControlToValidate="drpCargoResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoObligatoriosupervisar" runat="server" Text="Cargo obligatoriosupervisar" />
<asp:Label ID="lblCodigoNoValidoCargoRS" runat="server" Text="Codigo no valido cargo RS" />
<asp:Label ID="lblDebeSeleccionarCriterioCargoRS" runat="server" Text="Debe seleccionar criterio cargo RS" />
<asp:Label ID="lblNoCargosRS" runat="server" Text="No cargos RS" />
<asp:Label ID="lblBuscarCargosRS" runat="server" Text="Buscar cargos RS" />
<asp:RadioButtonList ID="rblCriterioCargosRS" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioCargosRS" runat="server" />
<asp:Button ID="btnBuscarCargosRS" runat="server" Text="Buscar cargos RS" />
<asp:Label ID="lblFuncionarioResponsablesSupervisar" runat="server" Text="Funcionario responsables supervisar" />
<asp:DropDownList ID="drpFuncionarioResponsablesSupervisar" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpFuncionarioResponsablesSupervisar" runat="server" ControlToValidate="drpFuncionarioResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFuncionarioResponsablesSupervisarObligatorio" runat="server" Text="Funcionario responsables supervisar obligatorio" />
<asp:Label ID="lblFechaCompromisoResponsablesSupervisar" runat="server" Text="Fecha compromiso responsables supervisar" />
<asp:TextBox ID="txtFechaCompromisoResponsablesSupervisar" runat="server" />
<asp:Button ID="btnCalendarioCompromisoResponsablesSupervisar" runat="server" Text="Calendario compromiso responsables supervisar" />
<asp:Calendar ID="CalendarCompromisoResponsablesSupervisar" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtFechaCompromisoResponsablesSupervisar" runat="server" ControlToValidate="txtFechaCompromisoResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaCompromisosupervisarobligatoria" runat="server" Text="Fecha compromisosupervisarobligatoria" />
<asp:Button ID="btnGuardarResponsablesSupervisar" runat="server" Text="Guardar responsables supervisar" />
<asp:Button ID="btnMantenimientoAreas" runat="server" Text="Mantenimiento areas" />
<asp:Button ID="btnMantenimientocargos" runat="server" Text="Mantenimientocargos" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Mantenimiento funcionarios" />
</asp:View>
</asp:MultiView>
</asp:Content>
