<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarCostosdePersonal" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFactorRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Costos de personal" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:GridView ID="gvCostosPersonal" runat="server" AutoGenerateColumns="false" AllowPaging="true" ShowFooter="true">
<Columns>
<asp:BoundField DataField="idUsuario" HeaderText="Código" />
<asp:BoundField DataField="auditor" HeaderText="Auditor" />
<asp:BoundField DataField="horasauditor" HeaderText="Horas" DataFormatString="{0:##,##0.00}" />
<asp:BoundField DataField="costohora" HeaderText="Costo hora" DataFormatString="{0:##,##0.00}" />
<asp:BoundField DataField="valortotal" HeaderText="Valor total" DataFormatString="{0:##,##0.00}" />
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
