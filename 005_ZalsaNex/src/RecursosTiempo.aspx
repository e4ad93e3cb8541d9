<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RecursosTiempo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblListadoRecursosTiempos" runat="server" Text="Recursos de tiempo por etapa" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblHorasRequeridas" runat="server" Text="Horas requeridas" />
<asp:TextBox ID="txtHorasRequeridas" runat="server" ReadOnly="true" />
<asp:Label ID="lblNoEtapas" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:GridView ID="gvListaRecusosTiempo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="id" HeaderText="Etapa" />
<asp:BoundField DataField="descripcion" HeaderText="Descripción" />
<asp:TemplateField HeaderText="Porcentaje"><ItemTemplate><asp:TextBox ID="txtporcentaje" runat="server" Text='<%# Eval("porcentaje") %>' /><asp:Label ID="lblIdEtapa" runat="server" Text='<%# Eval("idEtapa") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="horas" HeaderText="Horas" />
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2">Recursos de tiempo</asp:ListItem>
<asp:ListItem Value="3">Recursos de tiempo por auditor</asp:ListItem>
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Content>
