<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PlanSeguimienotHallazgosyRecomendacionesControInterno" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreassSinOpinion" runat="server" Visible="false" />
<asp:Label ID="lblareaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblEtapa" runat="server" Visible="false" />
<asp:Label ID="lblrecomendacionSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblIndexrecomendacionSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Visible="false" />
<asp:Label ID="lblEstadoPestanna1" runat="server" Visible="false" />
<asp:Label ID="lblEstadoPestanna2" runat="server" Visible="false" />
<asp:Label ID="lblEstadoPestanna3" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTituloplanSeguimiento" runat="server" />
<asp:Label ID="lblIdHallazgo" runat="server" />
<asp:Label ID="lblDescripcionHallazgo" runat="server" />
<asp:Label ID="lblDetalleHallazgo" runat="server" />
<asp:Label ID="lblEscenario" runat="server" />
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="lblTituloRecomendaciones0" runat="server" Text="Recomendaciones del hallazgo" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:GridView ID="gvListaRecomendacionesSeleccionar" runat="server" AutoGenerateColumns="false" SelectedIndex="0">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="Ver" />
<asp:BoundField DataField="idRecomendacion" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Recomendación" />
<asp:TemplateField HeaderText="Planeada"><ItemTemplate><asp:Label ID="lblSi" runat="server" Visible="false" Text='<%# Eval("Respondido") %>' /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Información general" Value="0" /><asp:MenuItem Text="Responsables de implantar" Value="1" /><asp:MenuItem Text="Auditor asignado" Value="2" /><asp:MenuItem Text="Responsables de supervisar" Value="3" /></Items></asp:Menu>
<asp:MultiView ID="mvPlaneacionSeguimiento" runat="server" ActiveViewIndex="0">
<asp:View ID="vwInformacionGeneralHallazgo" runat="server">
<asp:Label ID="lblCausasHallazgo" runat="server" Text="<%$ Resources:Idioma, lblCausasHallazgo %>" />
<asp:TextBox ID="txtCausasHallazgo" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblDescripcionImpacto" runat="server" Text="Descripción del impacto" />
<asp:Label ID="lblImpacto" runat="server" />
<asp:TextBox ID="txtDescripcionImpacto" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblTituloRecomendaciones" runat="server" Text="Recomendaciones" />
<asp:GridView ID="gvListaRecomendaciones" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idRecomendacion" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Recomendación" />
<asp:BoundField DataField="detalle" HeaderText="Detalle" />
<asp:BoundField DataField="descripcionprioridad" HeaderText="Prioridad" />
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwResponsablesRecomendacion" runat="server">
<asp:Label ID="lblTituloResponsablesImplantar" runat="server" Text="Responsables de implantar la recomendación" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpAreaResponsableImplantar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpAreaResponsabledeImplantar" runat="server" ControlToValidate="drpAreaResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAreaResponsableImplantarObligatorio" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblCodigoNoValidoAreaRI" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioAreaRI" runat="server" Visible="false" />
<asp:Label ID="lblNoCargosAreaRI" runat="server" Visible="false" />
<asp:Label ID="lblBuscarAreaRI" runat="server" Text="Buscar área" />
<asp:RadioButtonList ID="rblCriterioAreaRI" runat="server"><asp:ListItem Value="descripcion">Descripción</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAreaRI" runat="server" />
<asp:Button ID="btnBuscarCargosAreaRI" runat="server" Text="Buscar" CausesValidation="false" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoResponsableImplantar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvdrpCargoResponsableImplantar" runat="server" ControlToValidate="drpCargoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpCargoResponsableImplantarobliga" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblCodigoNoValidoCargoRI" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioCargoRI" runat="server" Visible="false" />
<asp:Label ID="lblNoCargosRI" runat="server" Visible="false" />
<asp:Label ID="lblBuscarCargosRI" runat="server" Text="Buscar cargo" />
<asp:RadioButtonList ID="rblCriterioCargosRI" runat="server"><asp:ListItem Value="descripcion">Descripción</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioCargosRI" runat="server" />
<asp:Button ID="btnBuscarCargosRI" runat="server" Text="Buscar" CausesValidation="false" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpFuncionarioResponsableImplantar" runat="server" />
<asp:RequiredFieldValidator ID="rvdrpFuncionarioResponsableImplantar" runat="server" ControlToValidate="drpFuncionarioResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFuncionarioResponsableImplantarobliga" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblFechaCompromisoResponsableImplantar" runat="server" Text="Fecha de compromiso" />
<asp:TextBox ID="txtFechaCompromisoResponsableImplantar" runat="server" />
<asp:Button ID="btnCalendarioCompromisoResponsableImplantar" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarCompromisoResponsableImplantar" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvFechaCompromisoImplantar" runat="server" ControlToValidate="txtFechaCompromisoResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label1" runat="server" Text="* Campos obligatorios" />
<asp:Button ID="btnGuardarResponsableImplantar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwAuditorAsignado" runat="server">
<asp:Label ID="lblTituloAuditorSeguimiento" runat="server" Text="Auditor asignado al seguimiento" />
<asp:Label ID="lblAuditorSeguimiento" runat="server" Text="Auditor" />
<asp:DropDownList ID="drpAuditorSeguimiento" runat="server" AutoPostBack="true" />
<asp:Label ID="lblCargoAuditorSeguimiento" runat="server" Text="Perfil" />
<asp:DropDownList ID="drpCargoAuditorSeguimiento" runat="server" />
<asp:Label ID="lblFechaCompromisoAuditorSeguimiento" runat="server" Text="Fecha de compromiso" />
<asp:TextBox ID="txtFechaCompromisoAuditorSeguimiento" runat="server" />
<asp:Button ID="btnCalendarioCompromisoAuditorSeguimiento" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarCompromisoAuditorSeguimiento" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvFechaCompromisoAuditorAsignado" runat="server" ControlToValidate="txtFechaCompromisoAuditorSeguimiento" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label2" runat="server" Text="* Campos obligatorios" />
<asp:Button ID="btnGuardarAuditorSeguimiento" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwResponsablesSupervisar" runat="server">
<asp:Label ID="lblTituloResponsablesSupervisar" runat="server" Text="Responsables de supervisar la implantación" />
<asp:Label ID="lblAreaResponsablesSupervisar" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:DropDownList ID="drpAreaResponsablesSupervisar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpAreaResponsablesSupervisar" runat="server" ControlToValidate="drpAreaResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label3" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblCodigoNoValidoAreaRS" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioAreaRS" runat="server" Visible="false" />
<asp:Label ID="lblNoCargosAreaRS" runat="server" Visible="false" />
<asp:Label ID="lblBuscarAreaRS" runat="server" Text="Buscar área" />
<asp:RadioButtonList ID="rblCriterioAreaRS" runat="server"><asp:ListItem Value="descripcion">Descripción</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAreaRS" runat="server" />
<asp:Button ID="btnBuscarCargosAreaRS" runat="server" Text="Buscar" CausesValidation="false" />
<asp:Label ID="lblCargoResponsablesSupervisar" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoResponsablesSupervisar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvdrpCargoResponsablesSupervisar" runat="server" ControlToValidate="drpCargoResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoObligatoriosupervisar" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblCodigoNoValidoCargoRS" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioCargoRS" runat="server" Visible="false" />
<asp:Label ID="lblNoCargosRS" runat="server" Visible="false" />
<asp:Label ID="lblBuscarCargosRS" runat="server" Text="Buscar cargo" />
<asp:RadioButtonList ID="rblCriterioCargosRS" runat="server"><asp:ListItem Value="descripcion">Descripción</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioCargosRS" runat="server" />
<asp:Button ID="btnBuscarCargosRS" runat="server" Text="Buscar" CausesValidation="false" />
<asp:Label ID="lblFuncionarioResponsablesSupervisar" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpFuncionarioResponsablesSupervisar" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpFuncionarioResponsablesSupervisar" runat="server" ControlToValidate="drpFuncionarioResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFuncionarioResponsablesSupervisarObligatorio" runat="server" Text="* Obligatorio" />
<asp:Label ID="lblFechaCompromisoResponsablesSupervisar" runat="server" Text="Fecha de compromiso" />
<asp:TextBox ID="txtFechaCompromisoResponsablesSupervisar" runat="server" />
<asp:Button ID="btnCalendarioCompromisoResponsablesSupervisar" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarCompromisoResponsablesSupervisar" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvtxtFechaCompromisoResponsablesSupervisar" runat="server" ControlToValidate="txtFechaCompromisoResponsablesSupervisar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaCompromisosupervisarobligatoria" runat="server" Text="* Obligatorio" />
<asp:Button ID="btnGuardarResponsablesSupervisar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnMantenimientoAreas" runat="server" Text="Áreas" CausesValidation="false" />
<asp:Button ID="btnMantenimientocargos" runat="server" Text="Cargos" CausesValidation="false" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Funcionarios" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
