<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblAreaSeleccionada" runat="server" Text="Area seleccionada" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTituloMayor" runat="server" Text="Titulo mayor" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Amenaza e" Value="0" /><asp:MenuItem Text="Amenaza e" Value="1" /><asp:MenuItem Text="Cifra" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvAmenaza" runat="server" ActiveViewIndex="0">
<asp:View ID="vwAmenazaE5" runat="server">
<asp:DropDownList ID="drpAreas" runat="server" AutoPostBack="true" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" /><asp:Label ID="lblColorRR" runat="server" /><asp:Label ID="lblidEstudioAmenaza" runat="server" /><asp:Label ID="lblIdCifraElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwAmenazaE6" runat="server">
<asp:DropDownList ID="drpAreaE6" runat="server" AutoPostBack="true" />
<asp:Label ID="Label4" runat="server" Text="Label" />
<asp:GridView ID="gvAmenazaE6" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColorRI" runat="server" /><asp:Label ID="lblColorRR" runat="server" /><asp:Label ID="lblIdCifraElegible" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporteE6" runat="server" Text="Reporte e" />
</asp:View>
<asp:View ID="vwCifra" runat="server">
<asp:DropDownList ID="drpAmenaza" runat="server" AutoPostBack="true" />
<asp:Label ID="lblCifraElegible" runat="server" Text="Cifra elegible" />
<asp:Label ID="lblCifraSeleccionado" runat="server" Text="Cifra seleccionado" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:GridView ID="gvCifraElegible" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdCifraElegible" runat="server" /><asp:CheckBox ID="chkSeleccionarCifra" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarCifra_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAsignarTodo" runat="server" Text="Asignar todo" />
<asp:Button ID="btnAsignarUno" runat="server" Text="Asignar uno" />
<asp:Button ID="btnDesasignarUno" runat="server" Text="Desasignar uno" />
<asp:Button ID="btnDesasignarTodos" runat="server" Text="Desasignar todos" />
<asp:GridView ID="gvCifraElegida" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdCifraElegible" runat="server" /><asp:CheckBox ID="chkDesmarcarCifra" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblIdCifraCritica" runat="server" />
<asp:TextBox ID="txtDetalleCifra" runat="server" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Mantenimiento" />
<asp:Button ID="btnReporteCifra" runat="server" Text="Reporte cifra" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
