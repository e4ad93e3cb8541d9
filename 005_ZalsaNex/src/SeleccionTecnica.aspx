<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionTecnica" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorradoTecnicas" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="Label1" runat="server" Text="Técnicas de auditoría para las pruebas de cumplimiento" />
<asp:Label ID="lbltenicaSeleccionadaendrp" runat="server" Visible="false" />
<asp:Label ID="lblFaltaControlesAsignar" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Técnicas" Value="0" /><asp:MenuItem Text="Controles por técnica" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvTecnica" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblTecnicasSeleccionadas" runat="server" Text="Seleccione las técnicas" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblTecnicaSeleccionObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblTecnicaElegible" runat="server" Text="Técnicas por elegir" />
<asp:GridView ID="gvTecnicaElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="id">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegible" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:Label ID="lblidTecnica" runat="server" Visible="false" Text='<%# Eval("id") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="id" HeaderText="Id" />
<asp:BoundField DataField="nombre" HeaderText="Técnica" />
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarUna" runat="server" Text="&gt;" />
<asp:Button ID="btnPasarTodas" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnQuitarUna" runat="server" Text="&lt;" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="&lt;&lt;" />
<asp:Label ID="lblTecnicaElegida" runat="server" Text="Técnicas elegidas" />
<asp:GridView ID="gvTecnicaElegida" runat="server" AutoGenerateColumns="false" DataKeyNames="idTecnicaAuditoriaSeleccionada">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegida" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:Label ID="lblidTecnica" runat="server" Visible="false" Text='<%# Eval("idTecnica") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idTecnica" HeaderText="Id" />
<asp:BoundField DataField="nombre" HeaderText="Técnica" />
</Columns>
</asp:GridView>
<asp:Label ID="lbltecnicasseleccion" runat="server" Text="<%$ Resources:Idioma, DescribeTecnica %>" />
<asp:TextBox ID="txtDescripcionTecnica" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Técnicas de auditoría" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwTecnica" runat="server">
<asp:Label ID="lblControlesTecnicasSeleccion" runat="server" Text="Controles que verifica cada técnica" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Técnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTEcnicaSeleccionada" runat="server" Text="<%$ Resources:Idioma, DescribeTecnica %>" />
<asp:TextBox ID="txtDescripcionTecnicaVerificar" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblSinControl" runat="server" Visible="false" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoControl" runat="server" Visible="false" />
<asp:Label ID="lblAsterisco1" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblControlSeleccionObligatorio" runat="server" Visible="false" />
<asp:Label ID="lblControlElegible" runat="server" Text="Controles por asignar" />
<asp:GridView ID="gvControlElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="idControl">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControlElegible" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /><asp:Label ID="lblidControl" runat="server" Visible="false" Text='<%# Eval("idControl") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
<asp:BoundField DataField="nombrefrecuencia" HeaderText="Frecuencia" />
</Columns>
</asp:GridView>
<asp:Button ID="btnControlPasaUno" runat="server" Text="&gt;" />
<asp:Button ID="btnControlPasa" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnControlQuitaUno" runat="server" Text="&lt;" />
<asp:Button ID="btnControlQuita" runat="server" Text="&lt;&lt;" />
<asp:Label ID="lblControlElegido" runat="server" Text="Controles de la técnica" />
<asp:GridView ID="gvControlElegido" runat="server" AutoGenerateColumns="false" DataKeyNames="idTecnicaAuditoriaControl">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkControlElegido" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /><asp:Label ID="lblidControl" runat="server" Visible="false" Text='<%# Eval("idControl") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControlSel" runat="server" Text="<%$ Resources:Idioma, DescribeControl %>" />
<asp:TextBox ID="txtDescripcionControl" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnReporteControlesXTecnica" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas" />
</asp:View>
</asp:MultiView>
</asp:Content>
