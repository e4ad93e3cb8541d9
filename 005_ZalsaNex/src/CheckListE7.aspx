<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CheckListE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTituloSitio" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Selección de sitios" Value="0" /><asp:MenuItem Text="Ver lista de chequeo" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvGeneraCheckList" runat="server" ActiveViewIndex="0">
<asp:View ID="vwSeleccionSitios" runat="server">
<asp:Label ID="lblSeleccioneSitios" runat="server" Text="<%$ Resources:Idioma, lblSeleccioneSitios %>" />
<asp:Label ID="lblNoSitiosSel" runat="server" Text="Seleccione al menos un sitio." Visible="false" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idSitio" HeaderText="Id" />
<asp:BoundField DataField="nombreSitio" HeaderText="Sitio" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwVerChekList" runat="server">
<asp:Label ID="lblListaCompruebaCheck" runat="server" Text="Lista de chequeo" />
<asp:Label ID="lblSitioPrueba" runat="server" Text="Sitio de prueba" />
<asp:DropDownList ID="drpSitioPrueba" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTecnicaSel" runat="server" Text="Técnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
<asp:TemplateField><ItemTemplate></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
