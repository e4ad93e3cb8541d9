<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarHallazgos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorradoRecomendacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:ScriptManager ID="ScriptManagerPagina" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Documentar hallazgo" />
<asp:Label ID="lblIdHallazgo" runat="server" />
<asp:Label ID="lblDescripcionHallazgo" runat="server" />
<asp:Label ID="lblTipoHallazgo" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Amenaza" Value="0" /><asp:MenuItem Text="Análisis" Value="1" /><asp:MenuItem Text="Recomendaciones" Value="2" /><asp:MenuItem Text="Referencias" Value="3" /><asp:MenuItem Text="Validación" Value="4" /></Items></asp:Menu>
<asp:MultiView ID="mvHallazgos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwInformacionAmenaza" runat="server">
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorNivelRR") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="Valor RI" />
<asp:BoundField DataField="valorProteccion" HeaderText="Valor PE" />
<asp:BoundField DataField="ProteccionExistente" HeaderText="Protección existente" />
<asp:BoundField DataField="valorriesgoresidual" HeaderText="Valor RR" />
<asp:BoundField DataField="riesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Label ID="Label10" runat="server" Text="<%$ Resources:Idioma, lblEscenarios %>" />
<asp:GridView ID="gvListaEscenarios" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="Label11" runat="server" Text="<%$ Resources:Idioma, lblAreas %>" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="lblAgentes" runat="server" Text="<%$ Resources:Idioma, lblAgentes %>" />
<asp:GridView ID="gvListaAgentes" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="lblActivos" runat="server" Text="<%$ Resources:Idioma, lblActivos %>" />
<asp:GridView ID="gvListaActivos" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="Label14" runat="server" Text="Vulnerabilidades" />
<asp:Label ID="lblNoVulnerabilidades" runat="server" Visible="false" />
<asp:GridView ID="gvListaVulnerabilidades" runat="server" AutoGenerateColumns="true" />
</asp:View>
<asp:View ID="vwAnalisisHallazgos" runat="server">
<asp:Label ID="lblDetalleHallazgo" runat="server" Text="Detalle del hallazgo" />
<asp:TextBox ID="txtdetalleHallazgo" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rvtxtdetalleHallazgo" runat="server" ControlToValidate="txtdetalleHallazgo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Visible="false" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:Label ID="lblCausasHallazgo" runat="server" Text="<%$ Resources:Idioma, lblCausasHallazgo %>" />
<asp:TextBox ID="txtCausasHallazgo" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtCausasHallazgo" runat="server" ControlToValidate="txtCausasHallazgo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCausasHallazgoObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblDescripcionImpacto" runat="server" Text="Descripción del impacto" />
<asp:TextBox ID="txtDescripcionImpacto" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvDescripcionImpacto" runat="server" ControlToValidate="txtDescripcionImpacto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionImpactoObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblCalificacionesDelImpacto" runat="server" Text="Calificación del impacto" />
<asp:DropDownList ID="drpCalificacionesImpacto" runat="server" />
<asp:Label ID="lblTipoEstandaromparacion" runat="server" Text="<%$ Resources:Idioma, lblTipoEstandarComparacion %>" />
<asp:DropDownList ID="drpTipoEstandarComparacion" runat="server" />
<asp:Label ID="lblEstandarComparacion" runat="server" Text="<%$ Resources:Idioma, lblEstandarComparacion %>" />
<asp:TextBox ID="txtEstandarComparacion" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwRecomendaciones" runat="server">
<asp:Label ID="lblIdRecomendacion" runat="server" Visible="false" />
<asp:TextBox ID="TxtIdRecomendacion" runat="server" Visible="false" />
<asp:Label ID="lblRecomendacion" runat="server" Text="<%$ Resources:Idioma, lblRecomendacion %>" />
<asp:TextBox ID="txtRecomendacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescribeRecomendacion" runat="server" ControlToValidate="txtRecomendacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRecomendacionObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblDetalleRecomendacion" runat="server" Text="<%$ Resources:Idioma, lblDetalleRecomendacion %>" />
<asp:TextBox ID="txtDetalleRecomendacion" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtDetalleRecomendacion" runat="server" ControlToValidate="txtDetalleRecomendacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleRecomendacionObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblPrioridad" runat="server" Text="<%$ Resources:Idioma, lblPrioridad %>" />
<asp:DropDownList ID="drpPrioridadRecomendacion" runat="server" />
<asp:Button ID="btnGuardarRecomendacion" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblNoRecomendaciones" runat="server" Text="Sin recomendaciones" />
<asp:GridView ID="gvListaRecomendaciones" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="descripcion" HeaderText="<%$ Resources:Idioma, lblRecomendacion %>" />
<asp:BoundField DataField="detalle" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:BoundField DataField="descripcionprioridad" HeaderText="<%$ Resources:Idioma, lblPrioridad %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idRecomendacion") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /> <asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idRecomendacion") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwReferencias" runat="server">
<asp:Label ID="lblid" runat="server" Visible="false" />
<asp:TextBox ID="txtidReferencia" runat="server" Visible="false" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, Medio %>" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Papel">Papel</asp:ListItem><asp:ListItem Value="Magnetico">Magnético</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" visible="false" />
<asp:TextBox ID="txtReferencia" runat="server" />
<asp:RequiredFieldValidator ID="rfvMyFile" runat="server" ControlToValidate="MyFile" ErrorMessage="*" Display="Dynamic" Visible="false" />
<asp:Label ID="lblMyFileObligatorio" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rfvRefPapel" runat="server" ControlToValidate="txtReferencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblReferenciapapelobligatoria" runat="server" Visible="false" />
<asp:Button ID="btnagregarReferencia" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Label ID="lblNoReferencias" runat="server" Text="<%$ Resources:Idioma, lblNoReferencias %>" />
<asp:GridView ID="gvListaReferencias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="Medio" HeaderText="<%$ Resources:Idioma, Medio %>" />
<asp:BoundField DataField="referencia" HeaderText="<%$ Resources:Idioma, lblReferencia %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerref" runat="server" CommandName="VER" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblVer %>" /><asp:LinkButton ID="lnkEditarref" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /> <asp:LinkButton ID="lnkEliminarref" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwValidacion" runat="server">
<asp:UpdatePanel ID="upTabla" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="lblValidaciones" runat="server" Text="<%$ Resources:Idioma, lblValidacionHallazgo %>" />
<asp:Label ID="lblExitoValidacion" runat="server" Visible="false" />
<asp:Label ID="lblFechaValidacion" runat="server" Text="<%$ Resources:Idioma, FechaValidacion %>" />
<asp:Label ID="lblfechavalido" runat="server" />
<asp:Label ID="lblValidadoCon" runat="server" Text="Validado con" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="descripcion">Descripción</asp:ListItem><asp:ListItem Value="codigo">Código</asp:ListItem></asp:RadioButtonList>
<asp:Label ID="lblDebeSeleccionarCriterio" runat="server" Visible="false" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblNoCargos" runat="server" Visible="false" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:TextBox ID="txtbuscaCargos" runat="server" AutoPostBack="true" />
<asp:DropDownList ID="drpCargos" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rfvCargos" runat="server" ControlToValidate="drpCargos" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargosObligatorio" runat="server" Visible="false" />
<asp:Button ID="btnMantenimientoCargos" runat="server" Text="<%$ Resources:Idioma, lblCargos %>" CausesValidation="false" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpFuncionarios" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpFuncionarios" runat="server" ControlToValidate="drpFuncionarios" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpfuncionariosobligatorio" runat="server" Visible="false" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Funcionarios" CausesValidation="false" />
<asp:Label ID="lblResultadosValidacion" runat="server" Text="<%$ Resources:Idioma, ResultadosValidacion %>" />
<asp:RadioButtonList ID="rbResultadosValidacion" runat="server" AutoPostBack="true"><asp:ListItem Value="ACO" Text="<%$ Resources:Idioma, Aceptadoconobservaciones %>" /><asp:ListItem Value="ASO" Text="<%$ Resources:Idioma, AceptadosinObservaciones %>" /><asp:ListItem Value="NA" Text="<%$ Resources:Idioma, NoAceptado %>" /></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvrbResultadosValidacion" runat="server" ControlToValidate="rbResultadosValidacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblrbResultadosValidacionObligatorio" runat="server" Visible="false" />
<asp:TextBox ID="txtobservaciones" runat="server" TextMode="MultiLine" Visible="false" />
<asp:Label ID="lblObservacion" runat="server" Visible="false" />
<asp:Button ID="btnGuardarvalidacion" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblValidacion" runat="server" Text="Revisión" />
<asp:Label ID="lblFechaElaborado" runat="server" Text="<%$ Resources:Idioma, lblFechaElaboracion %>" />
<asp:Label ID="lblfechaRevision" runat="server" />
<asp:Label ID="lblRevisadopor" runat="server" Text="<%$ Resources:Idioma, lblRevisadopor %>" />
<asp:Label ID="lblSupervisorreviso" runat="server" />
<asp:Button ID="btnGuardarrevision" runat="server" Text="Revisar" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
