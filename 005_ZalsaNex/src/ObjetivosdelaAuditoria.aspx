<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ObjetivosdelaAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Objetivos de la auditoría" />
<asp:Label ID="lblNoObjetivosSeleccion" runat="server" Visible="false" />
<asp:Panel ID="PanelObjetivos" runat="server">
<asp:Label ID="lblObjetivosaSeleccionar" runat="server" Text="Objetivos a seleccionar" />
<asp:Label ID="lblObjetivoSeleccionObligatorio" runat="server" Visible="false" />
<asp:GridView ID="gvListaObjetivos" runat="server" AutoGenerateColumns="false" DataKeyNames="idObjetivoAuditoria">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkobjetivo" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idObjetivoAuditoria" HeaderText="Código" />
<asp:BoundField DataField="descripcionObjetivoAud" HeaderText="Objetivo" />
<asp:BoundField DataField="detalleObjetivoAud" HeaderText="Detalle" />
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="Seleccionar marcados" />
<asp:Button ID="btnSelTodos" runat="server" Text="Seleccionar todos" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Button ID="btndesSelUno" runat="server" Text="Quitar marcados" />
<asp:Button ID="btndesSelTodos" runat="server" Text="Quitar todos" />
<asp:Label ID="lblObjetivosSeleccionados" runat="server" Text="Objetivos seleccionados" />
<asp:GridView ID="gvListaSeleccionObjetivos" runat="server" AutoGenerateColumns="false" DataKeyNames="idObjetivoAuditoria">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkobjetivoSel" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idObjetivoAuditoria" HeaderText="Código" />
<asp:BoundField DataField="descripcionObjetivoAud" HeaderText="Objetivo" />
<asp:BoundField DataField="detalleObjetivoAud" HeaderText="Detalle" />
</Columns>
</asp:GridView>
</asp:Panel>
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" ValidationGroup="Buscar" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarControles" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" ValidationGroup="Buscar" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnMantenimientoObjetivos" runat="server" Text="Mantenimiento de objetivos" CausesValidation="false" />
</asp:Content>
