<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionTecnicaE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lbltenicaSeleccionadaendrp" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Técnicas" Value="0" /><asp:MenuItem Text="Cifras críticas por técnica" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvTecnica" runat="server" ActiveViewIndex="0">
<asp:View ID="vwTecnica" runat="server">
<asp:Label ID="lblTecnicasSeleccionadas" runat="server" Text="Técnicas seleccionadas" />
<asp:Label ID="lblTecnicaElegible" runat="server" Text="Técnicas por seleccionar" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvTecnicaElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="id">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" Visible="false" Text='<%# Eval("id") %>' /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="id" HeaderText="Id" />
<asp:BoundField DataField="nombre" HeaderText="Técnica" />
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarTodas" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnPasarUna" runat="server" Text="&gt;" />
<asp:Button ID="btnQuitarUna" runat="server" Text="&lt;" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvTecnicaElegida" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkTecnicaElegida" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidTecnica" runat="server" Visible="false" Text='<%# Eval("id") %>' /><asp:CheckBox ID="chkSeleccionarTecnica" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarTecnica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="id" HeaderText="Id" />
<asp:BoundField DataField="nombre" HeaderText="Técnica" />
</Columns>
</asp:GridView>
<asp:Label ID="lblTecnicasSeleccion" runat="server" />
<asp:TextBox ID="txtDescripcionTecnica" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Técnicas de auditoría" CausesValidation="false" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwCifra" runat="server">
<asp:Label ID="lblControlesTecnicasSeleccion" runat="server" Text="Cifras críticas de cada técnica" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Seleccione la técnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTEcnicaSeleccionada" runat="server" />
<asp:TextBox ID="txtDescripcionTecnicaVerificar" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblSinControl" runat="server" Visible="false" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoControl" runat="server" Visible="false" />
<asp:Label ID="lblCifraElegible" runat="server" Text="Cifras críticas por asignar" />
<asp:Label ID="lblCifaElegida" runat="server" Text="Cifras críticas de la técnica" />
<asp:Label ID="lblAsterisco1" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvCifraElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="idCifraCriticaAmenaza">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCifraElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCifra" runat="server" Visible="false" Text='<%# Eval("idCifra") %>' /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
</Columns>
</asp:GridView>
<asp:Button ID="btnCifraPasa" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnCifraPasaUno" runat="server" Text="&gt;" />
<asp:Button ID="btnCifraQuitaUno" runat="server" Text="&lt;" />
<asp:Button ID="btnCifraQuita" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="false" DataKeyNames="idCifraCriticaAmenaza">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCifraElegida" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCifra" runat="server" Visible="false" Text='<%# Eval("idCifra") %>' /><asp:CheckBox ID="chkCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControlSel" runat="server" />
<asp:TextBox ID="txtDescripcionCifra" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnReporteCifra" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
