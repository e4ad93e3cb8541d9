<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DefinirAlcanceE7" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblSeleccioneTecnica" runat="server" Text="Seleccione la técnica" />
<asp:DropDownList ID="drpTecnica" runat="server" AutoPostBack="true" />
<asp:Label ID="lblDescripcionTecnica" runat="server" Text="Cifras críticas de la técnica" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="false" DataKeyNames="idCifraCriticaAmenaza">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="Ver" />
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
</Columns>
</asp:GridView>
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvAmenaza" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="Ver" />
<asp:BoundField DataField="idAmenaza" HeaderText="Id" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
</Columns>
</asp:GridView>
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:GridView ID="gvEscenario" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="Id" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="Escenario" />
</Columns>
</asp:GridView>
<asp:GridView ID="gvObjetivo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idObjetivo" HeaderText="Id" />
<asp:BoundField DataField="descripcionObjetivo" HeaderText="Objetivo de control" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
