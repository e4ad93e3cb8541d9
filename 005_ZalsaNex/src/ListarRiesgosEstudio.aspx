<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRiesgosEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCat" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblAsignarAmenazasRiesgos" runat="server" Text="Asignar amenazas a los riesgos críticos" />
<asp:Label ID="lblNoCategoria" runat="server" Visible="false" />
<asp:GridView ID="gvListaRiesgos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="identificadorDescripcion" HeaderText="Riesgo crítico" />
<asp:TemplateField HeaderText="Estado"><ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("estado") %>' Visible="false" /><asp:Label ID="lblTerminado" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idEstudioCategoria") %>' Text="Asignar amenazas" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2">Amenazas posibles por riesgo crítico</asp:ListItem>
<asp:ListItem Value="3">Amenazas seleccionadas por categoría</asp:ListItem>
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
