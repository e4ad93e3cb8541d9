<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CheckListE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdPerfil" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTituloSitio" runat="server" Text="Titulo sitio" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Seleccion sitios" Value="0" /><asp:MenuItem Text="Ver chek list" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvGeneraCheckList" runat="server" ActiveViewIndex="0">
<asp:View ID="vwSeleccionSitios" runat="server">
<asp:Label ID="lblSeleccioneSitios" runat="server" Text="<%$ Resources:Idioma, lblSeleccioneSitios %>" />
<asp:Label ID="lblNoSitiosSel" runat="server" Text="No sitios sel" />
<asp:GridView ID="gvAreasYOficinasPruebas" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate><ItemTemplate><asp:CheckBox ID="chkSitio" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwVerChekList" runat="server">
<asp:Label ID="lblListaCompruebaCheck" runat="server" Text="Lista comprueba check" />
<asp:Label ID="lblSitioPrueba" runat="server" Text="Sitio prueba" />
<asp:DropDownList ID="drpSitioPrueba" runat="server" AutoPostBack="true" />
<asp:Label ID="lblTecnicaSel" runat="server" Text="Tecnica sel" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><HeaderTemplate><asp:CheckBox ID="chkTodos" runat="server" AutoPostBack="true" OnCheckedChanged="chkTodos_CheckedChanged" /></HeaderTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
