<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DefinirAlcance" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Técnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblDescripcionTecnica" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:GridView ID="gvControl" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" />
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvAmenaza" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" />
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:GridView ID="gvEscenario" runat="server" AutoGenerateColumns="true" />
<asp:GridView ID="gvObjetivo" runat="server" AutoGenerateColumns="true" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
