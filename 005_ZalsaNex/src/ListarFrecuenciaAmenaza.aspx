<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarFrecuenciaAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblListadoFrecuenciaOcurrencia" runat="server" Text="Frecuencias de ocurrencia de amenazas" />
<asp:Label ID="lblMetodo" runat="server" Text="Método" />
<asp:Label ID="lblEstandarEval" runat="server" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdMetodo" runat="server" Visible="false" />
<asp:Label ID="lblIdProbabilidad" runat="server" Visible="false" />
<asp:Label ID="lblFrecuenciaAmenaza" runat="server" Visible="false" />
<asp:GridView ID="gvListaFrecuenciaAmenaza" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="Frecuencia" HeaderText="Frecuencia" />
<asp:BoundField DataField="numeroVecesAno" HeaderText="Veces al año" />
<asp:BoundField DataField="Probabilidad" HeaderText="<%$ Resources:Idioma, lblProbabilidad %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idFrecuencia") %>' Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
