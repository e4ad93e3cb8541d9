<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarHallazgos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblMensajeBorradoRecomendacion" runat="server" Text="Mensaje borrado recomendacion" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:ScriptManager ID="ScriptManagerPagina" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<asp:Label ID="lblIdHallazgo" runat="server" />
<asp:Label ID="lblDescripcionHallazgo" runat="server" Text="Descripcion hallazgo" />
<asp:Label ID="lblTipoHallazgo" runat="server" Text="Tipo hallazgo" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Informacion amenaza" Value="0" /><asp:MenuItem Text="Analisis hallazgos" Value="1" /><asp:MenuItem Text="Recomendaciones" Value="2" /><asp:MenuItem Text="Referencias" Value="3" /><asp:MenuItem Text="Validacion" Value="4" /></Items></asp:Menu>
<asp:MultiView ID="mvHallazgos" runat="server" ActiveViewIndex="0">
<asp:View ID="vwInformacionAmenaza" runat="server">
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" /><asp:Label ID="lblColorRR" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="Label10" runat="server" Text="Label" />
<asp:Label ID="Label11" runat="server" Text="Label" />
<asp:GridView ID="gvListaEscenarios" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="lblAgentes" runat="server" Text="<%$ Resources:Idioma, lblAgentes %>" />
<asp:Label ID="lblActivos" runat="server" Text="<%$ Resources:Idioma, lblActivos %>" />
<asp:GridView ID="gvListaAgentes" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvListaActivos" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="Label14" runat="server" Text="Label" />
<asp:Label ID="lblNoVulnerabilidades" runat="server" Text="No vulnerabilidades" />
<asp:GridView ID="gvListaVulnerabilidades" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:View>
<asp:View ID="vwAnalisisHallazgos" runat="server">
<asp:Label ID="lblDetalleHallazgo" runat="server" Text="Detalle hallazgo" />
<asp:TextBox ID="txtdetalleHallazgo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtdetalleHallazgo" runat="server" ControlToValidate="txtdetalleHallazgo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:Label ID="lblCausasHallazgo" runat="server" Text="<%$ Resources:Idioma, lblCausasHallazgo %>" />
<asp:TextBox ID="txtCausasHallazgo" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCausasHallazgo" runat="server" ControlToValidate="txtCausasHallazgo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCausasHallazgoObligatoria" runat="server" Text="Causas hallazgo obligatoria" />
<asp:Label ID="lblDescripcionImpacto" runat="server" Text="Descripcion impacto" />
<asp:TextBox ID="txtDescripcionImpacto" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcionImpacto" runat="server" ControlToValidate="txtDescripcionImpacto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionImpactoObligatorio" runat="server" Text="Descripcion impacto obligatorio" />
<asp:Label ID="lblCalificacionesDelImpacto" runat="server" Text="Calificaciones del impacto" />
<asp:DropDownList ID="drpCalificacionesImpacto" runat="server" />
<asp:Label ID="lblTipoEstandaromparacion" runat="server" Text="Tipo estandaromparacion" />
<asp:DropDownList ID="drpTipoEstandarComparacion" runat="server" />
<asp:Label ID="lblEstandarComparacion" runat="server" Text="<%$ Resources:Idioma, lblEstandarComparacion %>" />
<asp:TextBox ID="txtEstandarComparacion" runat="server" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwRecomendaciones" runat="server">
<asp:Label ID="lblIdRecomendacion" runat="server" />
<asp:TextBox ID="TxtIdRecomendacion" runat="server" />
<asp:Label ID="lblRecomendacion" runat="server" Text="<%$ Resources:Idioma, lblRecomendacion %>" />
<asp:TextBox ID="txtRecomendacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescribeRecomendacion" runat="server" ControlToValidate="txtRecomendacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRecomendacionObligatoria" runat="server" Text="Recomendacion obligatoria" />
<asp:Label ID="lblDetalleRecomendacion" runat="server" Text="<%$ Resources:Idioma, lblDetalleRecomendacion %>" />
<asp:TextBox ID="txtDetalleRecomendacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtDetalleRecomendacion" runat="server" ControlToValidate="txtDetalleRecomendacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleRecomendacionObligatorio" runat="server" Text="Detalle recomendacion obligatorio" />
<asp:Label ID="lblPrioridad" runat="server" Text="<%$ Resources:Idioma, lblPrioridad %>" />
<asp:DropDownList ID="drpPrioridadRecomendacion" runat="server" />
<asp:Button ID="btnGuardarRecomendacion" runat="server" Text="Guardar recomendacion" />
<asp:Label ID="lblNoRecomendaciones" runat="server" Text="No recomendaciones" />
<asp:GridView ID="gvListaRecomendaciones" runat="server" AutoGenerateColumns="true">
</asp:GridView>
</asp:View>
<asp:View ID="vwReferencias" runat="server">
<asp:Label ID="lblid" runat="server" Text="<%$ Resources:Idioma, lblid %>" />
<asp:TextBox ID="txtidReferencia" runat="server" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Magnetico">Magnetico</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" />
<asp:TextBox ID="txtReferencia" runat="server" />
<asp:RequiredFieldValidator ID="rfvMyFile" runat="server" ControlToValidate="MyFile" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMyFileObligatorio" runat="server" Text="My file obligatorio" />
<asp:RequiredFieldValidator ID="rfvRefPapel" runat="server" ControlToValidate="txtReferencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblReferenciapapelobligatoria" runat="server" Text="Referenciapapelobligatoria" />
<asp:Button ID="btnagregarReferencia" runat="server" Text="Agregar referencia" />
<asp:Label ID="lblNoReferencias" runat="server" Text="<%$ Resources:Idioma, lblNoReferencias %>" />
<asp:GridView ID="gvListaReferencias" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerref" runat="server" CommandName="VER" Text="Verref" /><asp:LinkButton ID="lnkEditarref" runat="server" CommandName="EDITAR" Text="Editarref" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwValidacion" runat="server">
<asp:UpdatePanel ID="upTabla" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="lblValidaciones" runat="server" Text="Validaciones" />
<asp:Label ID="lblExitoValidacion" runat="server" Text="Exito validacion" />
<asp:Label ID="lblFechaValidacion" runat="server" Text="Fecha validacion" />
<asp:Label ID="lblfechavalido" runat="server" Text="Fechavalido" />
<asp:Label ID="lblValidadoCon" runat="server" Text="Validado con" />
<asp:RequiredFieldValidator ID="rfvCargos" runat="server" ControlToValidate="drpCargos" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargosObligatorio" runat="server" Text="Cargos obligatorio" />
<asp:TextBox ID="txtbuscaCargos" runat="server" AutoPostBack="true" />
<asp:DropDownList ID="drpCargos" runat="server" AutoPostBack="true" />
<asp:Label ID="lblNoCargos" runat="server" Text="No cargos" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:Label ID="lblDebeSeleccionarCriterio" runat="server" Text="Debe seleccionar criterio" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="Buscar cargos" />
<asp:Button ID="btnMantenimientoCargos" runat="server" Text="Mantenimiento cargos" />
<asp:Label ID="lblFuncionario" runat="server" Text="Funcionario" />
<asp:DropDownList ID="drpFuncionarios" runat="server" />
<asp:RequiredFieldValidator ID="rfvdrpFuncionarios" runat="server" ControlToValidate="drpFuncionarios" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpfuncionariosobligatorio" runat="server" Text="Drpfuncionariosobligatorio" />
<asp:Button ID="btnMantenimientoFuncionarios" runat="server" Text="Mantenimiento funcionarios" />
<asp:Label ID="lblResultadosValidacion" runat="server" Text="Resultados validacion" />
<asp:RadioButtonList ID="rbResultadosValidacion" runat="server" AutoPostBack="true"><asp:ListItem Value="ACO">ACO</asp:ListItem><asp:ListItem Value="ASO">ASO</asp:ListItem><asp:ListItem Value="NA">NA</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvrbResultadosValidacion" runat="server" ControlToValidate="rbResultadosValidacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblrbResultadosValidacionObligatorio" runat="server" Text="Rb resultados validacion obligatorio" />
<asp:TextBox ID="txtobservaciones" runat="server" />
<asp:Label ID="lblObservacion" runat="server" Text="Observacion" />
<asp:Button ID="btnGuardarvalidacion" runat="server" Text="Guardarvalidacion" />
<asp:Label ID="lblValidacion" runat="server" Text="Validacion" />
<asp:Label ID="lblFechaElaborado" runat="server" Text="Fecha elaborado" />
<asp:Label ID="lblfechaRevision" runat="server" Text="Fecha revision" />
<asp:Label ID="lblRevisadopor" runat="server" Text="<%$ Resources:Idioma, lblRevisadopor %>" />
<asp:Label ID="lblSupervisorreviso" runat="server" Text="Supervisorreviso" />
<asp:Button ID="btnGuardarrevision" runat="server" Text="Guardarrevision" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
