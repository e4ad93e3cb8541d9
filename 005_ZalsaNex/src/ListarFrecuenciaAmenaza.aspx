<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarFrecuenciaAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" Text="Nombre e" />
<asp:Label ID="lblListadoFrecuenciaOcurrencia" runat="server" Text="Listado frecuencia ocurrencia" />
<asp:Label ID="lblMetodo" runat="server" Text="Metodo" />
<asp:Label ID="lblEstandarEval" runat="server" Text="Estandar eval" />
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdMetodo" runat="server" />
<asp:Label ID="lblIdProbabilidad" runat="server" />
<asp:Label ID="lblFrecuenciaAmenaza" runat="server" Text="Frecuencia amenaza" />
<asp:GridView ID="gvListaFrecuenciaAmenaza" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
