<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DocumentarAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdAmenaza" runat="server" />
<asp:Label ID="lblHayEstudioAmenazaActivo" runat="server" Text="Hay estudio amenaza activo" />
<asp:Label ID="lblHayEstudioAmenazaAgente" runat="server" Text="Hay estudio amenaza agente" />
<asp:Label ID="lblHayEstudioAmenazaArea" runat="server" Text="Hay estudio amenaza area" />
<asp:Label ID="lblHayEstudioAmenazaEscenario" runat="server" Text="Hay estudio amenaza escenario" />
<asp:Label ID="lblHayEstudioAmenazaFrecuencia" runat="server" Text="Hay estudio amenaza frecuencia" />
<asp:Label ID="lblHayEstudioAmenazaRango" runat="server" Text="Hay estudio amenaza rango" />
<asp:Label ID="lblHayEstudioAmenazaSegmento" runat="server" Text="Hay estudio amenaza segmento" />
<asp:Label ID="lblHayEstudioAmenazaVulnerabilidad" runat="server" Text="Hay estudio amenaza vulnerabilidad" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblDocumentacionAmenaza" runat="server" Text="Documentacion amenaza" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblFalta" runat="server" Text="Falta" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" />
<asp:Label ID="lblNombreAmenaza" runat="server" Text="Nombre amenaza" />
<asp:Label ID="lblDescripcionAmenaza" runat="server" Text="Descripcion amenaza" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Activo" Value="0" /><asp:MenuItem Text="Vulnerabilidad" Value="1" /><asp:MenuItem Text="Agente" Value="2" /><asp:MenuItem Text="Fuente" Value="3" /><asp:MenuItem Text="Impacto" Value="4" /><asp:MenuItem Text="Incidente" Value="5" /></Items></asp:Menu>
<asp:MultiView ID="mvDocumentacion" runat="server" ActiveViewIndex="0">
<asp:View ID="vwActivo" runat="server">
<asp:Label ID="lblActivoImpactado" runat="server" Text="Activo impactado" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:GridView ID="gvListaActivos" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkActivo" runat="server" /><asp:Label ID="lblIdAmenazaActivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:LinkButton ID="lnkTotal" runat="server" Text="Total" />
<asp:Label ID="lblresultadoParcial" runat="server" Text="Resultado parcial" />
<asp:Label ID="lblBuscar1" runat="server" Text="Buscar" />
<asp:RadioButtonList ID="rblCriterioAc" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAc" runat="server" />
<asp:Button ID="btnBuscarActivos" runat="server" Text="Buscar activos" />
<asp:Button ID="btnMantenimientoActivo" runat="server" Text="Mantenimiento activo" />
<asp:Button ID="btnGuardaActivo" runat="server" Text="Guarda activo" />
</asp:View>
<asp:View ID="vwVulnerabilidad" runat="server">
<asp:Label ID="lblVulnerabilidad" runat="server" Text="<%$ Resources:Idioma, lblVulnerabilidad %>" />
<asp:Label ID="lblCodigoVulnerabilidad" runat="server" Text="Codigo vulnerabilidad" />
<asp:GridView ID="gvListaVulnerabilidades" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkVulnerabilidad" runat="server" /><asp:Label ID="lblIdAmenazaVulnerabilidad" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblFrecuencia" runat="server" Text="Frecuencia" />
<asp:DropDownList ID="drpFrecuencia" runat="server" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarVulnerabilidades" runat="server" Text="Buscar vulnerabilidades" />
<asp:Button ID="btnMantenimientoVulnerabilidad" runat="server" Text="Mantenimiento vulnerabilidad" />
<asp:Button ID="btnGuardarVulnerabilidad" runat="server" Text="Guardar vulnerabilidad" />
</asp:View>
<asp:View ID="vwAgente" runat="server">
<asp:Label ID="lblAgenteGenerador" runat="server" Text="Agente generador" />
<asp:Label ID="lblCodigoAgente" runat="server" Text="Codigo agente" />
<asp:GridView ID="gvListaAgentes" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkAgente" runat="server" /><asp:Label ID="lblIdAmenazaAgente" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar0" runat="server" Text="Buscar" />
<asp:RadioButtonList ID="rblCriterioAg" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioAg" runat="server" />
<asp:Button ID="btnBuscarAgentes" runat="server" Text="Buscar agentes" />
<asp:Button ID="btnMantenimientoAgente" runat="server" Text="Mantenimiento agente" />
<asp:Button ID="btnGuardarAgente" runat="server" Text="Guardar agente" />
</asp:View>
<asp:View ID="vwFuente" runat="server">
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:GridView ID="gvListaAreas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdAmenazaArea" runat="server" /><asp:CheckBox ID="chkEscenario" runat="server" /><asp:Label ID="lblIdEstudioArea" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:GridView ID="gvListaEscenarios" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:CheckBox ID="chkEscenario" runat="server" /><asp:Label ID="lblIdAmenazaEscenario" runat="server" /><asp:Label ID="lblIdEstudioEscenario" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarFuente" runat="server" Text="Guardar fuente" />
</asp:View>
<asp:View ID="vwImpacto" runat="server">
<asp:Label ID="lblRangoPerdida" runat="server" Text="Rango perdida" />
<asp:GridView ID="gvTipoImpacto" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:DropDownList ID="drpCriterio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblConsecuencia" runat="server" Text="Consecuencia" />
<asp:TextBox ID="txtConsecuencia" runat="server" />
<asp:CustomValidator ID="cvConsecuencia" runat="server" ControlToValidate="txtConsecuencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnGuardarImpacto" runat="server" Text="Guardar impacto" />
</asp:View>
<asp:View ID="vwIncidente" runat="server">
<asp:Label ID="lblIncidente" runat="server" Text="Incidente" />
<asp:Label ID="lblCodigoIncidente" runat="server" Text="Codigo incidente" />
<asp:Panel ID="Panel1" runat="server" />
<asp:GridView ID="gvListaIncidentes" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar6" runat="server" Text="Buscar" />
<asp:RadioButtonList ID="rblIncidente" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioIs" runat="server" />
<asp:Button ID="btnBuscarIncidente" runat="server" Text="Buscar incidente" />
<asp:Button ID="btnIncidente" runat="server" Text="Incidente" />
</asp:View>
</asp:MultiView>
</asp:Content>
