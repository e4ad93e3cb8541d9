<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ObjetivosdelaAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<asp:Label ID="lblNoObjetivosSeleccion" runat="server" Text="No objetivos seleccion" />
<asp:Panel ID="PanelObjetivos" runat="server" />
<asp:Label ID="lblObjetivosaSeleccionar" runat="server" Text="Objetivosa seleccionar" />
<asp:Label ID="lblObjetivosSeleccionados" runat="server" Text="Objetivos seleccionados" />
<asp:Label ID="lblObjetivoSeleccionObligatorio" runat="server" Text="Objetivo seleccion obligatorio" />
<asp:GridView ID="gvListaObjetivos" runat="server" AutoGenerateColumns="true" DataKeyNames="idObjetivo">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkobjetivo" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="Sel uno" />
<asp:Button ID="btnSelTodos" runat="server" Text="Sel todos" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Button ID="btndesSelUno" runat="server" Text="Des sel uno" />
<asp:Button ID="btndesSelTodos" runat="server" Text="Des sel todos" />
<asp:GridView ID="gvListaSeleccionObjetivos" runat="server" AutoGenerateColumns="true" DataKeyNames="idObjetivo">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkobjetivoSel" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarControles" runat="server" Text="Buscar controles" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnMantenimientoObjetivos" runat="server" Text="Mantenimiento objetivos" />
</asp:Content>
