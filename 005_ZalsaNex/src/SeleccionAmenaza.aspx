<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTituloMayor" runat="server" Text="Amenazas y cifras críticas" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Amenazas de la etapa 5" Value="0" /><asp:MenuItem Text="Amenazas de la etapa 6" Value="1" /><asp:MenuItem Text="Cifras críticas" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwAmenazaE5" runat="server">
<asp:DropDownList ID="drpAreas" runat="server" AutoPostBack="true" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="Valor RI" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorNivelRR") %>' /><asp:Label ID="lblidEstudioAmenaza" runat="server" Visible="false" Text='<%# Eval("idEstudioAmenaza") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="valorProteccion" HeaderText="Valor PE" />
<asp:BoundField DataField="ProteccionExistente" HeaderText="Protección existente" />
<asp:BoundField DataField="valorriesgoresidual" HeaderText="Valor RR" />
<asp:BoundField DataField="riesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwAmenazaE6" runat="server">
<asp:DropDownList ID="drpAreaE6" runat="server" AutoPostBack="true" />
<asp:Label ID="Label4" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvAmenazaE6" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="Inherente" HeaderText="Valor RI" />
<asp:BoundField DataField="descripcionInherente" HeaderText="Riesgo inherente" />
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorInherente") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="porcentajeCumplimiento" HeaderText="% cumplimiento" />
<asp:BoundField DataField="valorProteccion" HeaderText="Valor PE" />
<asp:BoundField DataField="Cumplimiento" HeaderText="Protección existente" />
<asp:BoundField DataField="Residual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporteE6" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwCifra" runat="server">
<asp:DropDownList ID="drpAmenaza" runat="server" AutoPostBack="true" />
<asp:Label ID="lblCifraElegible" runat="server" Text="Cifras críticas por asignar" />
<asp:Label ID="lblCifraSeleccionado" runat="server" Text="Cifras críticas de la amenaza" />
<asp:Label ID="lblNoRelacion" runat="server" Visible="false" />
<asp:GridView ID="gvCifraElegible" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdCifraElegible" runat="server" Visible="false" Text='<%# Eval("idCifra") %>' /><asp:CheckBox ID="chkSeleccionarCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
</Columns>
</asp:GridView>
<asp:Button ID="btnAsignarTodo" runat="server" Text="&gt;&gt;" />
<asp:Button ID="btnAsignarUno" runat="server" Text="&gt;" />
<asp:Button ID="btnDesasignarUno" runat="server" Text="&lt;" />
<asp:Button ID="btnDesasignarTodos" runat="server" Text="&lt;&lt;" />
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdCifraElegible" runat="server" Visible="false" Text='<%# Eval("idCifra") %>' /><asp:CheckBox ID="chkDesmarcarCifra" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
</Columns>
</asp:GridView>
<asp:Label ID="lblIdCifraCritica" runat="server" />
<asp:TextBox ID="txtDetalleCifra" runat="server" TextMode="MultiLine" ReadOnly="true" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Cifras críticas" CausesValidation="false" />
<asp:Button ID="btnReporteCifra" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
