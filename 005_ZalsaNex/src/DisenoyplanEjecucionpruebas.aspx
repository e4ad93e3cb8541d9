<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DisenoyplanEjecucionpruebas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdZona" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblSelelccionsitios" runat="server" Text="Selelccionsitios" />
<asp:Label ID="lblpruebacumplimiento" runat="server" Text="Pruebacumplimiento" />
<asp:Label ID="lblTecnicasSinterminar" runat="server" Text="Tecnicas sinterminar" />
<asp:Label ID="lblTecnicaSelected" runat="server" Text="Tecnica selected" />
<asp:Label ID="lblSeleccionUnEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnEscenario %>" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:Label ID="lblDescripcionTecnica" runat="server" Text="Descripcion tecnica" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Diseno" Value="0" /><asp:MenuItem Text="Recursos" Value="1" /><asp:MenuItem Text="Planeacion" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvDisennoyPlanPruebas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwDiseno" runat="server">
<asp:Label ID="lblControlesVerificar" runat="server" Text="Controles verificar" />
<asp:GridView ID="gvControlElegido" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:Label ID="lblProcedimientoprueba" runat="server" Text="Procedimientoprueba" />
<asp:TextBox ID="txtprocedimientoprueba" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtProcedimientoprueba" runat="server" ControlToValidate="txtprocedimientoprueba" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProcedimoentopruebaobligatorio" runat="server" Text="Procedimoentopruebaobligatorio" />
<asp:Button ID="btnAgregarDiseno" runat="server" Text="Agregar diseno" />
</asp:View>
<asp:View ID="vwRecursos" runat="server">
<asp:Label ID="lblRecursosPrueba" runat="server" Text="Recursos prueba" />
<asp:Label ID="lblInformacion" runat="server" Text="Informacion" />
<asp:TextBox ID="txtInformacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtInformacion" runat="server" ControlToValidate="txtInformacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblInformacionObligatoria" runat="server" Text="Informacion obligatoria" />
<asp:Label ID="lblHardware" runat="server" Text="Hardware" />
<asp:TextBox ID="txtHardware" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtHardware" runat="server" ControlToValidate="txtHardware" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblHardwareObligatorio" runat="server" Text="Hardware obligatorio" />
<asp:Label ID="lblSoftware" runat="server" Text="<%$ Resources:Idioma, lblSoftware %>" />
<asp:TextBox ID="txtSoftware" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtSoftware" runat="server" ControlToValidate="txtSoftware" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSoftwareobligatorio" runat="server" Text="Softwareobligatorio" />
<asp:Label ID="lblOtrosRecursos" runat="server" Text="Otros recursos" />
<asp:TextBox ID="txtOtros" runat="server" />
<asp:Label ID="lblPersonal" runat="server" Text="Personal" />
<asp:Label ID="lblAsterisco5" runat="server" Text="Asterisco" />
<asp:Label ID="lblNocargos" runat="server" Text="Nocargos" />
<asp:GridView ID="gvListaCargos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCargo" runat="server" /><asp:Label ID="lblidCargoSeleccionado" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarCargos" runat="server" Text="Buscar cargos" />
<asp:Button ID="btnGuardarRecursos" runat="server" Text="Guardar recursos" />
<asp:Label ID="lblReferenciasDisenoyPlanPruebas" runat="server" Text="Referencias disenoy plan pruebas" />
<asp:Label ID="lblExisteArchivoIgualNombre" runat="server" Text="Existe archivo igual nombre" />
<asp:Label ID="lblid" runat="server" Text="<%$ Resources:Idioma, lblid %>" />
<asp:TextBox ID="txtidReferencia" runat="server" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Magnetico">Magnetico</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" />
<asp:TextBox ID="txtReferencia" runat="server" />
<asp:Label ID="lblReferenciaobligatoria" runat="server" Text="Referenciaobligatoria" />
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
<asp:View ID="vwPlaneacion" runat="server">
<asp:Label ID="lblPlaneacionprueba" runat="server" Text="Planeacionprueba" />
<asp:Label ID="lblDuracionEstimada" runat="server" Text="Duracion estimada" />
<asp:TextBox ID="txtHoras" runat="server" />
<asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTxtHorasObligatorio" runat="server" Text="Txt horas obligatorio" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblFechainicio" runat="server" Text="Fechainicio" />
<asp:TextBox ID="txtFechaInicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendarioinicial" />
<asp:Calendar ID="Calendarinicial" runat="server" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblFechaFin" runat="server" Text="<%$ Resources:Idioma, lblFechaFin %>" />
<asp:TextBox ID="txtFechaFinal" runat="server" />
<asp:Button ID="btnCalendariofinal" runat="server" Text="Calendariofinal" />
<asp:Calendar ID="Calendarfinal" runat="server" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblEjecutadopor" runat="server" Text="Ejecutadopor" />
<asp:DropDownList ID="drpAuditoresEjecutan" runat="server" />
<asp:Label ID="lblFechaDiseno" runat="server" Text="Fecha diseno" />
<asp:Label ID="lblAsterisco6" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtFechaDiseno" runat="server" />
<asp:Button ID="btnCalendarioDiseno" runat="server" Text="Calendario diseno" />
<asp:Calendar ID="CalendarioDiseno" runat="server" />
<asp:CompareValidator ID="cvtxtFechaDiseno" runat="server" ControlToValidate="txtFechaDiseno" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaDisenno" runat="server" ControlToValidate="txtFechaDiseno" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechadisenoObligatoria" runat="server" Text="Txt fechadiseno obligatoria" />
<asp:Label ID="lblRevisadoPor" runat="server" Text="Revisado por" />
<asp:DropDownList ID="drpRevisadopor" runat="server" />
<asp:Label ID="lblFechaRevision" runat="server" Text="Fecha revision" />
<asp:TextBox ID="txtFechaRevision" runat="server" />
<asp:Button ID="btnCalendarioRevision" runat="server" Text="Calendario revision" />
<asp:Calendar ID="CalendarioRevision" runat="server" />
<asp:CompareValidator ID="cvtxtFechaRevision" runat="server" ControlToValidate="txtFechaRevision" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Button ID="btnGuardarPlaneacion" runat="server" Text="Guardar planeacion" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
