<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DetallarPlanInterno" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblMensajeBorrado2" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblTrabajoAuditarTitulo" runat="server" Text="Trabajo auditar titulo" />
<asp:Label ID="lblTrabajoAuditar" runat="server" Text="Trabajo auditar" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Tab" Value="0" /><asp:MenuItem Text="Tab auditores" Value="1" /><asp:MenuItem Text="Tab otros gastos" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblAlcance" runat="server" Text="<%$ Resources:Idioma, lblAlcance %>" />
<asp:TextBox ID="txtAlcance" runat="server" />
<asp:RequiredFieldValidator ID="rfvAlcance" runat="server" ControlToValidate="txtAlcance" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAlcenceObligatorio" runat="server" Text="Alcence obligatorio" />
<asp:Label ID="lblFechaInicio" runat="server" Text="Fecha inicio" />
<asp:Label ID="lblAsterisco5" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtFechaInicio" runat="server" />
<asp:Button ID="btnSeleccionarFechaInicio" runat="server" Text="Seleccionar fecha inicio" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFEchaobliga" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechainicioobligatoria" runat="server" Text="Fechainicioobligatoria" />
<asp:Calendar ID="cdFechaInicio" runat="server" />
<asp:Label ID="lblDurEstimada" runat="server" Text="<%$ Resources:Idioma, lblDurEstimada %>" />
<asp:TextBox ID="txtDurEstimada" runat="server" />
<asp:RegularExpressionValidator ID="rvNumerosDuracionEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvDurEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDurEstimadaObligatoria" runat="server" Text="<%$ Resources:Idioma, lblDurEstimadaObligatoria %>" />
<asp:Label ID="lblCantAuditores" runat="server" Text="<%$ Resources:Idioma, lblCantAuditores %>" />
<asp:TextBox ID="txtCantAuditores" runat="server" />
<asp:RequiredFieldValidator ID="rfvCantidadAuditories" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadAuditoresObligatoria" runat="server" Text="Cantidad auditores obligatoria" />
<asp:RegularExpressionValidator ID="rvnumeroCAntidadAuditores" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblHorasLab" runat="server" Text="Horas lab" />
<asp:TextBox ID="txtHorasLab" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvtxtHoraslab" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="Txt horas lab" />
<asp:Label ID="lblDiasFeriados0" runat="server" Text="Dias feriados" />
<asp:TextBox ID="txtDiasFeriados" runat="server" />
<asp:RegularExpressionValidator ID="rvnumerodiasferiados0" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvDiasFeriados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDiasFeriados" runat="server" Text="Dias feriados" />
<asp:Label ID="lblHoraslabmayordurest" runat="server" Text="Horaslabmayordurest" />
<asp:Button ID="btnCalcularSemReq" runat="server" Text="<%$ Resources:Idioma, btnCalcularSemReq %>" />
<asp:Label ID="lblDiasHanReqSinFeriados" runat="server" Text="Dias han req sin feriados" />
<asp:Label ID="lblDiasHabilesSinFeriadosBD" runat="server" Text="Dias habiles sin feriados BD" />
<asp:Label ID="lblDiasCalendario" runat="server" Text="Dias calendario" />
<asp:Label ID="lblDiasCalendarioSinFeriadosBD" runat="server" Text="Dias calendario sin feriados BD" />
<asp:Label ID="lblFechaFinsinFeriados" runat="server" Text="Fecha finsin feriados" />
<asp:Label ID="lblFechaFinSinFeriadosBD" runat="server" Text="Fecha fin sin feriados BD" />
<asp:Label ID="lblFechaFinsinFeriados2" runat="server" Text="Fecha finsin feriados" />
<asp:Label ID="lblFechaFinConFeriadosBD" runat="server" Text="Fecha fin con feriados BD" />
<asp:Label ID="lblSemenasRequeridasSinFeriados2" runat="server" Text="Semenas requeridas sin feriados" />
<asp:Label ID="lblSemanaReq" runat="server" Text="<%$ Resources:Idioma, lblSemanaReq %>" />
</asp:View>
<asp:View ID="TabAuditores" runat="server">
<asp:Label ID="lblCantidadAuditores" runat="server" Text="Cantidad auditores" />
<asp:Label ID="lblCantidadAuditoresInformativo" runat="server" Text="Cantidad auditores informativo" />
<asp:Label ID="lblResponsabilidad" runat="server" Text="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:DropDownList ID="drpResponsabilidad" runat="server" AutoPostBack="true" />
<asp:Label ID="Label7" runat="server" Text="Label" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre" />
<asp:TextBox ID="txtDescripcionAuditoria" runat="server" />
<asp:TextBox ID="txtIdResponsable" runat="server" />
<asp:RequiredFieldValidator ID="rvAuditorobligatorio" runat="server" ControlToValidate="txtIdResponsable" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAuditorobligatorio" runat="server" Text="Auditorobligatorio" />
<asp:Label ID="lblporcentajeHoras" runat="server" Text="Porcentaje horas" />
<asp:TextBox ID="txtHorasAsignadas" runat="server" />
<asp:RangeValidator ID="rvtxtHorasAsignadas" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" Type="Double" MinimumValue="0" MaximumValue="999999999" />
<asp:RequiredFieldValidator ID="rvobligatxtHorasAsignadas" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasAsignadas" runat="server" Text="Txt horas asignadas" />
<asp:RegularExpressionValidator ID="rvporcentajeNumero" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lbllblCostoHora" runat="server" Text="Lbl costo hora" />
<asp:TextBox ID="txtValorHora" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label2" runat="server" Text="Label" />
<asp:RegularExpressionValidator ID="numtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Button ID="btnGuardarAud" runat="server" Text="Guardar aud" />
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvResponsables" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="TabOtrosGastos" runat="server">
<asp:Label ID="lblIdOtrosGastos" runat="server" />
<asp:TextBox ID="TxtIdOtroGasto" runat="server" />
<asp:Label ID="lblDescribeotrosgastos" runat="server" Text="Describeotrosgastos" />
<asp:TextBox ID="txtDescripcionConsumo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDescripcionConsumo" runat="server" ControlToValidate="txtDescripcionConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDescripcionConsumo" runat="server" Text="Txt descripcion consumo" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:TextBox ID="txtPrecio" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtPrecio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPrecioobligatorio" runat="server" Text="Precioobligatorio" />
<asp:RegularExpressionValidator ID="rvprecioobligatorio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblCantidadOtrosGastos" runat="server" Text="Cantidad otros gastos" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RequiredFieldValidator ID="rvCantidadObligatoria" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadObligatoriaotros" runat="server" Text="Cantidad obligatoriaotros" />
<asp:RegularExpressionValidator ID="rvCantidadobligatoriadeotros" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Button ID="btnGuardarOtros" runat="server" Text="Guardar otros" />
<asp:Label ID="lblOtrosGastos2" runat="server" Text="Otros gastos" />
<asp:GridView ID="gvOtrosGastos" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
