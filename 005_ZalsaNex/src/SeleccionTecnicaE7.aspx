<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionTecnicaE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lbltenicaSeleccionadaendrp" runat="server" Text="Tenica seleccionadaendrp" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Tecnica" Value="0" /><asp:MenuItem Text="Cifra" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvTecnica" runat="server" ActiveViewIndex="0">
<asp:View ID="vwTecnica" runat="server">
<asp:Label ID="lblTecnicasSeleccionadas" runat="server" Text="Tecnicas seleccionadas" />
<asp:Label ID="lblTecnicaElegible" runat="server" Text="Tecnica elegible" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvTecnicaElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idTecnicaElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegible" runat="server" /><asp:Label ID="lblidTecnica" runat="server" /><asp:Label ID="lblidCifra" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarTodas" runat="server" Text="Pasar todas" />
<asp:Button ID="btnPasarUna" runat="server" Text="Pasar una" />
<asp:Button ID="btnQuitarUna" runat="server" Text="Quitar una" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="Quitar todas" />
<asp:GridView ID="gvTecnicaElegida" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegida" runat="server" /><asp:Label ID="lblidTecnica" runat="server" /><asp:Label ID="lblidCifra" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblTecnicasSeleccion" runat="server" Text="Tecnicas seleccion" />
<asp:TextBox ID="txtDescripcionTecnica" runat="server" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Mantenimiento" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwCifra" runat="server">
<asp:Label ID="lblControlesTecnicasSeleccion" runat="server" Text="Controles tecnicas seleccion" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Seleccione tecnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTEcnicaSeleccionada" runat="server" Text="T ecnica seleccionada" />
<asp:TextBox ID="txtDescripcionTecnicaVerificar" runat="server" />
<asp:Label ID="lblSinControl" runat="server" Text="Sin control" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoControl" runat="server" Text="No control" />
<asp:Label ID="lblCifraElegible" runat="server" Text="Cifra elegible" />
<asp:Label ID="lblCifaElegida" runat="server" Text="Cifa elegida" />
<asp:Label ID="lblAsterisco1" runat="server" Text="Asterisco" />
<asp:GridView ID="gvCifraElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idCifraElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" /><asp:CheckBox ID="chkCifraElegible" runat="server" /><asp:Label ID="lblidCifra" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnCifraPasa" runat="server" Text="Cifra pasa" />
<asp:Button ID="btnCifraPasaUno" runat="server" Text="Cifra pasa uno" />
<asp:Button ID="btnCifraQuitaUno" runat="server" Text="Cifra quita uno" />
<asp:Button ID="btnCifraQuita" runat="server" Text="Cifra quita" />
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="true" DataKeyNames="idCifraElegida">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" /><asp:CheckBox ID="chkCifraElegida" runat="server" /><asp:Label ID="lblidCifra" runat="server" /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblControlSel" runat="server" Text="Control sel" />
<asp:TextBox ID="txtDescripcionCifra" runat="server" />
<asp:Button ID="btnReporteCifra" runat="server" Text="Reporte cifra" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
