<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DisenoyplanEjecucionpruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdZona" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Diseño y plan de ejecución de las pruebas" />
<asp:Label ID="lblpruebacumplimiento" runat="server" />
<asp:Label ID="lblTecnicasSinterminar" runat="server" Visible="false" />
<asp:Label ID="lblTecnicaSelected" runat="server" Visible="false" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="Técnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:Label ID="lblDescripcionTecnica" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Diseño" Value="0" /><asp:MenuItem Text="Recursos" Value="1" /><asp:MenuItem Text="Planeación" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvDisennoyPlanPruebas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwDiseno" runat="server">
<asp:Label ID="lblControlesVerificar" runat="server" />
<asp:GridView ID="gvControlElegido" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
</Columns>
</asp:GridView>
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="true" />
<asp:Label ID="lblProcedimientoprueba" runat="server" Text="Procedimiento de la prueba" />
<asp:TextBox ID="txtprocedimientoprueba" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtProcedimientoprueba" runat="server" ControlToValidate="txtprocedimientoprueba" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProcedimoentopruebaobligatorio" runat="server" Visible="false" />
<asp:Button ID="btnAgregarDiseno" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwRecursos" runat="server">
<asp:Label ID="lblRecursosPrueba" runat="server" Text="<%$ Resources:Idioma, Recursos %>" />
<asp:Label ID="lblInformacion" runat="server" Text="Información" />
<asp:TextBox ID="txtInformacion" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtInformacion" runat="server" ControlToValidate="txtInformacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblInformacionObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblHardware" runat="server" Text="Hardware" />
<asp:TextBox ID="txtHardware" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtHardware" runat="server" ControlToValidate="txtHardware" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblHardwareObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblSoftware" runat="server" Text="<%$ Resources:Idioma, lblSoftware %>" />
<asp:TextBox ID="txtSoftware" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rvtxtSoftware" runat="server" ControlToValidate="txtSoftware" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSoftwareobligatorio" runat="server" Visible="false" />
<asp:Label ID="lblOtrosRecursos" runat="server" Text="<%$ Resources:Idioma, lblOtros %>" />
<asp:TextBox ID="txtOtros" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblPersonal" runat="server" Text="Personal" />
<asp:Label ID="lblAsterisco5" runat="server" Text="*" />
<asp:Label ID="lblNocargos" runat="server" Visible="false" />
<asp:GridView ID="gvListaCargos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCargo" runat="server" /><asp:Label ID="lblidCargoSeleccionado" runat="server" Visible="false" Text='<%# Eval("seleccionado") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCargo" HeaderText="Id" />
<asp:BoundField DataField="nombreCargo" HeaderText="<%$ Resources:Idioma, lblCargo %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Nombre</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Button ID="btnGuardarRecursos" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblReferenciasDisenoyPlanPruebas" runat="server" Text="Referencias a papeles de trabajo" />
<asp:Label ID="lblExisteArchivoIgualNombre" runat="server" Visible="false" />
<asp:Label ID="lblid" runat="server" Visible="false" />
<asp:TextBox ID="txtidReferencia" runat="server" Visible="false" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, Medio %>" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Papel">Papel</asp:ListItem><asp:ListItem Value="Magnetico">Magnético</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" visible="false" />
<asp:TextBox ID="txtReferencia" runat="server" />
<asp:Label ID="lblReferenciaobligatoria" runat="server" Visible="false" />
<asp:Button ID="btnagregarReferencia" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Label ID="lblNoReferencias" runat="server" Text="<%$ Resources:Idioma, lblNoReferencias %>" />
<asp:GridView ID="gvListaReferencias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="Medio" HeaderText="<%$ Resources:Idioma, Medio %>" />
<asp:BoundField DataField="referencia" HeaderText="<%$ Resources:Idioma, lblReferencia %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVerref" runat="server" CommandName="VER" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblVer %>" /><asp:LinkButton ID="lnkEditarref" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /> <asp:LinkButton ID="lnkEliminarref" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idReferencia") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="vwPlaneacion" runat="server">
<asp:Label ID="lblPlaneacionprueba" runat="server" Text="<%$ Resources:Idioma, Planeacion %>" />
<asp:Label ID="lblDuracionEstimada" runat="server" Text="Duración estimada (horas)" />
<asp:TextBox ID="txtHoras" runat="server" />
<asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTxtHorasObligatorio" runat="server" Visible="false" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblFechainicio" runat="server" Text="Fecha inicio" />
<asp:TextBox ID="txtFechaInicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarinicial" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblFechaFin" runat="server" Text="<%$ Resources:Idioma, lblFechaFin %>" />
<asp:TextBox ID="txtFechaFinal" runat="server" />
<asp:Button ID="btnCalendariofinal" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarfinal" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblEjecutadopor" runat="server" Text="Ejecutado por" />
<asp:DropDownList ID="drpAuditoresEjecutan" runat="server" />
<asp:Label ID="lblFechaDiseno" runat="server" Text="Fecha de diseño" />
<asp:Label ID="lblAsterisco6" runat="server" Text="*" />
<asp:TextBox ID="txtFechaDiseno" runat="server" />
<asp:Button ID="btnCalendarioDiseno" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarioDiseno" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaDiseno" runat="server" ControlToValidate="txtFechaDiseno" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaDisenno" runat="server" ControlToValidate="txtFechaDiseno" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechadisenoObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblRevisadoPor" runat="server" Text="<%$ Resources:Idioma, lblRevisadopor %>" />
<asp:DropDownList ID="drpRevisadopor" runat="server" />
<asp:Label ID="lblFechaRevision" runat="server" Text="<%$ Resources:Idioma, FechaRevision %>" />
<asp:TextBox ID="txtFechaRevision" runat="server" />
<asp:Button ID="btnCalendarioRevision" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="CalendarioRevision" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaRevision" runat="server" ControlToValidate="txtFechaRevision" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardarPlaneacion" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas" CausesValidation="false" />
</asp:Content>
