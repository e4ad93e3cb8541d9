<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="Label1" runat="server" Text="Selección de criterios de información COBIT" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Características" Value="0" /><asp:MenuItem Text="Preguntas por característica" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvCaracteristicaInformacion" runat="server" ActiveViewIndex="0">
<asp:View ID="vwCaracteristica" runat="server">
<asp:Label ID="Label2" runat="server" Text="Características de la información" />
<asp:Label ID="Label3" runat="server" Text="Características por seleccionar" />
<asp:Label ID="lblCaracteristicaSeleccionada" runat="server" Text="Características seleccionadas" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvCaracteristicaElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="idCriterio">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCaracteristicaElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" Visible="false" Text='<%# Eval("idCriterio") %>' /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCriterio" HeaderText="Id" />
<asp:BoundField DataField="nombreCriterio" HeaderText="Característica" />
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarTodas" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnPasarUna" runat="server" Text="&gt;" />
<asp:Button ID="btnQuitarUna" runat="server" Text="&lt;" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvCaracteristicaElegida" runat="server" AutoGenerateColumns="false" DataKeyNames="idCriterioEstudio">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCaracteristicaElegida" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" Visible="false" Text='<%# Eval("idCriterio") %>' /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCriterio" HeaderText="Id" />
<asp:BoundField DataField="nombreCriterio" HeaderText="Característica" />
</Columns>
</asp:GridView>
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionCaracteristica" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Criterios COBIT" CausesValidation="false" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwCriterio" runat="server">
<asp:Label ID="Label4" runat="server" Text="Preguntas de cada característica" />
<asp:Label ID="Label5" runat="server" Text="Seleccione la característica" />
<asp:DropDownList ID="drpCaracteristica" runat="server" AutoPostBack="true" />
<asp:Label ID="Label6" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescribeCaracteristica" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Label ID="lblSinControl" runat="server" Visible="false" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblNoControl" runat="server" Visible="false" />
<asp:Label ID="Label7" runat="server" Text="Preguntas por asignar" />
<asp:Label ID="Label8" runat="server" Text="Preguntas de la característica" />
<asp:Label ID="lblAsterisco1" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvCriterioElegible" runat="server" AutoGenerateColumns="false" DataKeyNames="idPregunta">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCriterioElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" Visible="false" Text='<%# Eval("idCriterio") %>' /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idPregunta" HeaderText="Id" />
<asp:BoundField DataField="descripcionPregunta" HeaderText="Pregunta" />
</Columns>
</asp:GridView>
<asp:Button ID="btnCriterioPasa" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnCriterioPasaUno" runat="server" Text="&gt;" />
<asp:Button ID="btnCriterioQuitaUno" runat="server" Text="&lt;" />
<asp:Button ID="btnCriterioQuita" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvCriterioElegido" runat="server" AutoGenerateColumns="false" DataKeyNames="idCuestionarioCriterio">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCriterioElegido" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Ver"><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" Visible="false" Text='<%# Eval("idCriterio") %>' /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idPregunta" HeaderText="Id" />
<asp:BoundField DataField="descripcionPregunta" HeaderText="Pregunta" />
</Columns>
</asp:GridView>
<asp:Button ID="btnCheckList" runat="server" Text="Lista de chequeo" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
