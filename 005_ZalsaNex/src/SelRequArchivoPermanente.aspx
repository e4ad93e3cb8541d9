<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SelRequArchivoPermanente" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Relacion amenazas riesgos" />
<asp:Label ID="Label3" runat="server" Text="Label" />
<asp:Label ID="Label4" runat="server" Text="Label" />
<asp:Label ID="lblRequerimientoSeleccionObligatorio" runat="server" Text="Requerimiento seleccion obligatorio" />
<asp:GridView ID="gvListaReqArchPermanente" runat="server" AutoGenerateColumns="true" DataKeyNames="idReqArchPermanente">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArchPermanente" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnSelUno" runat="server" Text="Sel uno" />
<asp:Button ID="btnSelTodos" runat="server" Text="Sel todos" />
<asp:Button ID="btndesSelUno" runat="server" Text="Des sel uno" />
<asp:Button ID="btndesSelTodos" runat="server" Text="Des sel todos" />
<asp:Label ID="lblNoSeleccionados" runat="server" Text="No seleccionados" />
<asp:GridView ID="gvListaSeleccionReqArchPermanente" runat="server" AutoGenerateColumns="true" DataKeyNames="idReqArchPermanente">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="Chkdesselarchpermanente" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnMantenimientoReqArchPermanente" runat="server" Text="<%$ Resources:Idioma, btnMantenimientoReqArchPermanente %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:Content>
