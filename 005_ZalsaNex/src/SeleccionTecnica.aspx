<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionTecnica" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblMensajeBorradoTecnicas" runat="server" Text="Mensaje borrado tecnicas" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:Label ID="lbltenicaSeleccionadaendrp" runat="server" Text="Tenica seleccionadaendrp" />
<asp:Label ID="lblFaltaControlesAsignar" runat="server" Text="Falta controles asignar" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Edicion" Value="0" /><asp:MenuItem Text="Tecnica" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvTecnica" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblTecnicasSeleccionadas" runat="server" Text="Tecnicas seleccionadas" />
<asp:Label ID="lblTecnicaElegible" runat="server" Text="Tecnica elegible" />
<asp:Label ID="lblTecnicaElegida" runat="server" Text="Tecnica elegida" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblTecnicaSeleccionObligatorio" runat="server" Text="Tecnica seleccion obligatorio" />
<asp:GridView ID="gvTecnicaElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idTecnicaElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegible" runat="server" /><asp:Label ID="lblidTecnica" runat="server" /><asp:Label ID="lblidControl" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarUna" runat="server" Text="Pasar una" />
<asp:Button ID="btnPasarTodas" runat="server" Text="Pasar todas" />
<asp:Button ID="btnQuitarUna" runat="server" Text="Quitar una" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="Quitar todas" />
<asp:GridView ID="gvTecnicaElegida" runat="server" AutoGenerateColumns="true" DataKeyNames="idTecnicaElegida">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegida" runat="server" /><asp:Label ID="lblidTecnica" runat="server" /><asp:Label ID="lblidControl" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lbltecnicasseleccion" runat="server" Text="Tecnicasseleccion" />
<asp:TextBox ID="txtDescripcionTecnica" runat="server" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Mantenimiento" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwTecnica" runat="server">
<asp:Label ID="lblControlesTecnicasSeleccion" runat="server" Text="Controles tecnicas seleccion" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Seleccione tecnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTEcnicaSeleccionada" runat="server" Text="T ecnica seleccionada" />
<asp:TextBox ID="txtDescripcionTecnicaVerificar" runat="server" />
<asp:Label ID="lblSinControl" runat="server" Text="Sin control" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoControl" runat="server" Text="No control" />
<asp:Label ID="lblControlElegible" runat="server" Text="Control elegible" />
<asp:Label ID="lblControlElegido" runat="server" Text="Control elegido" />
<asp:Label ID="lblAsterisco1" runat="server" Text="Asterisco" />
<asp:Label ID="lblControlSeleccionObligatorio" runat="server" Text="Control seleccion obligatorio" />
<asp:GridView ID="gvControlElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idControlElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" /><asp:CheckBox ID="chkControlElegible" runat="server" /><asp:Label ID="lblidControl" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnControlPasaUno" runat="server" Text="Control pasa uno" />
<asp:Button ID="btnControlPasa" runat="server" Text="Control pasa" />
<asp:Button ID="btnControlQuitaUno" runat="server" Text="Control quita uno" />
<asp:Button ID="btnControlQuita" runat="server" Text="Control quita" />
<asp:GridView ID="gvControlElegido" runat="server" AutoGenerateColumns="true" DataKeyNames="idControlElegido">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" /><asp:CheckBox ID="chkControlElegido" runat="server" /><asp:Label ID="lblidControl" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblControlSel" runat="server" Text="Control sel" />
<asp:TextBox ID="txtDescripcionControl" runat="server" />
<asp:Button ID="btnReporteControlesXTecnica" runat="server" Text="Reporte controles x tecnica" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
