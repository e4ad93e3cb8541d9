<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarCostoControles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblRuta" runat="server" Text="Costo de los controles" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblListaCostoControles" runat="server" Text="Rangos de costo de los controles" />
<asp:Label ID="lblIdCostoControl" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:GridView ID="gvListaCostoControl" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="significadoCosto" HeaderText="<%$ Resources:Idioma, lblCosto %>" />
<asp:BoundField DataField="valorInicial" HeaderText="<%$ Resources:Idioma, lblValorInicial %>" />
<asp:BoundField DataField="valorFinal" HeaderText="<%$ Resources:Idioma, lblValorFinal %>" />
<asp:HyperLinkField Text="<%$ Resources:Idioma, lblEditar %>" DataNavigateUrlFields="idFactorCostoControl,idEmpresa" DataNavigateUrlFormatString="EditarCostoControles.aspx?IdfactorCostoControl={0}&amp;IdEmpresa={1}" />
</Columns>
</asp:GridView>
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
