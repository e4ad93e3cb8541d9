<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SeleccionCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Caracteristica" Value="0" /><asp:MenuItem Text="Criterio" Value="1" /></Items></asp:Menu>
<asp:MultiView ID="mvCaracteristicaInformacion" runat="server" ActiveViewIndex="0">
<asp:View ID="vwCaracteristica" runat="server">
<asp:Label ID="Label2" runat="server" Text="Label" />
<asp:Label ID="Label3" runat="server" Text="Label" />
<asp:Label ID="lblCaracteristicaSeleccionada" runat="server" Text="Caracteristica seleccionada" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvCaracteristicaElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idCaracteristicaElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCaracteristicaElegible" runat="server" /><asp:Label ID="lblidCaracteristica" runat="server" /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnPasarTodas" runat="server" Text="Pasar todas" />
<asp:Button ID="btnPasarUna" runat="server" Text="Pasar una" />
<asp:Button ID="btnQuitarUna" runat="server" Text="Quitar una" />
<asp:Button ID="btnQuitarTodas" runat="server" Text="Quitar todas" />
<asp:GridView ID="gvCaracteristicaElegida" runat="server" AutoGenerateColumns="true" DataKeyNames="idCaracteristicaElegida">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkCaracteristicaElegida" runat="server" /><asp:Label ID="lblidCaracteristica" runat="server" /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionCaracteristica" runat="server" />
<asp:Button ID="btnMantenimiento" runat="server" Text="Mantenimiento" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:View>
<asp:View ID="vwCriterio" runat="server">
<asp:Label ID="Label4" runat="server" Text="Label" />
<asp:Label ID="Label5" runat="server" Text="Label" />
<asp:DropDownList ID="drpCaracteristica" runat="server" AutoPostBack="true" />
<asp:Label ID="Label6" runat="server" Text="Label" />
<asp:TextBox ID="txtDescribeCaracteristica" runat="server" />
<asp:Label ID="lblSinControl" runat="server" Text="Sin control" />
<asp:Label ID="lblNoRelacion" runat="server" Text="No relacion" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNoControl" runat="server" Text="No control" />
<asp:Label ID="Label7" runat="server" Text="Label" />
<asp:Label ID="Label8" runat="server" Text="Label" />
<asp:Label ID="lblAsterisco1" runat="server" Text="Asterisco" />
<asp:GridView ID="gvCriterioElegible" runat="server" AutoGenerateColumns="true" DataKeyNames="idCriterioElegible">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" /><asp:CheckBox ID="chkCriterioElegible" runat="server" /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnCriterioPasa" runat="server" Text="Criterio pasa" />
<asp:Button ID="btnCriterioPasaUno" runat="server" Text="Criterio pasa uno" />
<asp:Button ID="btnCriterioQuitaUno" runat="server" Text="Criterio quita uno" />
<asp:Button ID="btnCriterioQuita" runat="server" Text="Criterio quita" />
<asp:GridView ID="gvCriterioElegido" runat="server" AutoGenerateColumns="true" DataKeyNames="idCriterioElegido">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblidCaracteristica" runat="server" /><asp:CheckBox ID="chkCriterioElegido" runat="server" /><asp:CheckBox ID="chkCaracteristica" runat="server" AutoPostBack="true" OnCheckedChanged="chkCaracteristica_CheckedChanged" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnCheckList" runat="server" Text="Check list" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:View>
</asp:MultiView>
</asp:Content>
