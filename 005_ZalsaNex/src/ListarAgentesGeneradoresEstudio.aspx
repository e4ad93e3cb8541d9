<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAgentesGeneradoresEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRISegmento" runat="server" Text="Perfil de riesgo inherente por segmento: agentes generadores" />
<asp:GridView ID="gvListaAgentes" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAgente" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreAgente" HeaderText="Agente generador" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="significadoRiesgo" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idAgente") %>' Text="<%$ Resources:Idioma, lblSegmento %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
</asp:Content>
