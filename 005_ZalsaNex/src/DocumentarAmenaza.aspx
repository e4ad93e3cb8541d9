<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaActivo" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaAgente" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaArea" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaEscenario" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaFrecuencia" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaRango" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaSegmento" runat="server" Visible="false" />
<asp:Label ID="lblHayEstudioAmenazaVulnerabilidad" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblDocumentacionAmenaza" runat="server" Text="Documentación de la amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblFalta" runat="server" Visible="false" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" Visible="false" />
<asp:Label ID="lblNombreAmenaza" runat="server" Text="Amenaza" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Activos" Value="0" /><asp:MenuItem Text="Vulnerabilidades" Value="1" /><asp:MenuItem Text="Agentes" Value="2" /><asp:MenuItem Text="Fuentes" Value="3" /><asp:MenuItem Text="Impacto" Value="4" /><asp:MenuItem Text="Incidentes" Value="5" /></Items></asp:Menu>
<asp:MultiView ID="mvDocumentacion" runat="server" ActiveViewIndex="0">
<asp:View ID="vwActivo" runat="server">
<asp:Label ID="lblActivoImpactado" runat="server" Text="Activos impactados" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:GridView ID="gvListaActivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idActivo" HeaderText="Código" />
<asp:BoundField DataField="descripcionActivo" HeaderText="Activo" />
<asp:BoundField DataField="valorActivo" HeaderText="Valor" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkActivo" runat="server" /><asp:Label ID="lblIdAmenazaActivo" runat="server" Text='<%# Eval("idEstudioAmenazaActivo") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:LinkButton ID="lnkTotal" runat="server" Text="Valor total" />
<asp:Label ID="lblresultadoParcial" runat="server" />
<asp:Label ID="lblBuscar1" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioAc" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAc" runat="server" />
<asp:Button ID="btnBuscarActivos" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnMantenimientoActivo" runat="server" Text="Mantenimiento de activos" />
<asp:Button ID="btnGuardaActivo" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwVulnerabilidad" runat="server">
<asp:Label ID="lblVulnerabilidad" runat="server" Text="<%$ Resources:Idioma, lblVulnerabilidad %>" />
<asp:Label ID="lblCodigoVulnerabilidad" runat="server" Visible="false" />
<asp:GridView ID="gvListaVulnerabilidades" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idVulnerabilidad" HeaderText="Código" />
<asp:BoundField DataField="descripcionVulnerabilidad" HeaderText="Vulnerabilidad" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkVulnerabilidad" runat="server" /><asp:Label ID="lblIdAmenazaVulnerabilidad" runat="server" Text='<%# Eval("idEstudioAmenazaVulnerabilidad") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblFrecuencia" runat="server" Text="Frecuencia" />
<asp:DropDownList ID="drpFrecuencia" runat="server" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarVulnerabilidades" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnMantenimientoVulnerabilidad" runat="server" Text="Mantenimiento de vulnerabilidades" />
<asp:Button ID="btnGuardarVulnerabilidad" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwAgente" runat="server">
<asp:Label ID="lblAgenteGenerador" runat="server" Text="Agentes generadores" />
<asp:Label ID="lblCodigoAgente" runat="server" Visible="false" />
<asp:GridView ID="gvListaAgentes" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAgente" HeaderText="Código" />
<asp:BoundField DataField="nombreAgente" HeaderText="Agente" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkAgente" runat="server" /><asp:Label ID="lblIdAmenazaAgente" runat="server" Text='<%# Eval("idEstudioAmenazaAgente") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkSegmento" runat="server" CommandName="VER_SEGMENTO" CommandArgument='<%# Eval("idAgente") %>' Text="Segmentos" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar0" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioAg" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAg" runat="server" />
<asp:Button ID="btnBuscarAgentes" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnMantenimientoAgente" runat="server" Text="Mantenimiento de agentes" />
<asp:Button ID="btnGuardarAgente" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwFuente" runat="server">
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idArea" HeaderText="Código" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdAmenazaArea" runat="server" Text='<%# Eval("idEstudioAmenazaArea") %>' Visible="false" /><asp:Label ID="lblIdEstudioArea" runat="server" Text='<%# Eval("idEstudioArea") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:GridView ID="gvListaEscenarios" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="Código" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="Escenario" />
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkEscenario" runat="server" /><asp:Label ID="lblIdAmenazaEscenario" runat="server" Text='<%# Eval("idEstudioAmenazaEscenario") %>' Visible="false" /><asp:Label ID="lblIdEstudioEscenario" runat="server" Text='<%# Eval("idEstudioEscenario") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarFuente" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwImpacto" runat="server">
<asp:Label ID="lblRangoPerdida" runat="server" Text="Rango de pérdida por tipo de impacto" />
<asp:GridView ID="gvTipoImpacto" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idTipoImpacto" HeaderText="Código" />
<asp:BoundField DataField="descripcion" HeaderText="Tipo de impacto" />
<asp:TemplateField HeaderText="Rango"><ItemTemplate><asp:DropDownList ID="drpCriterio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblConsecuencia" runat="server" Text="Consecuencia para la organización" />
<asp:TextBox ID="txtConsecuencia" runat="server" MaxLength="4000" TextMode="MultiLine" />
<asp:CustomValidator ID="cvConsecuencia" runat="server" ControlToValidate="txtConsecuencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardarImpacto" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwIncidente" runat="server">
<asp:Label ID="lblIncidente" runat="server" Text="Incidentes de seguridad" />
<asp:Label ID="lblCodigoIncidente" runat="server" Text="No hay incidentes registrados" Visible="false" />
<asp:Panel ID="Panel1" runat="server">
<asp:GridView ID="gvListaIncidentes" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idIncidenteSeguridad" HeaderText="Código" />
<asp:BoundField DataField="descripcionIncidente" HeaderText="Incidente" />
<asp:BoundField DataField="fechaOcurrencia" HeaderText="Fecha" DataFormatString="{0:dd/MM/yyyy}" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idIncidenteSeguridad") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idIncidenteSeguridad") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Label ID="lblBuscar6" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblIncidente" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioIs" runat="server" />
<asp:Button ID="btnBuscarIncidente" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnIncidente" runat="server" Text="Agregar incidente" />
</asp:View>
</asp:MultiView>
</asp:Content>
