<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAmenazasEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblAmenazasEstudio" runat="server" Text="Amenazas del estudio" />
<asp:Label ID="lblEscenariosSinRelacionar" runat="server" Visible="false" />
<asp:Label ID="lblAreasSinRelacionar" runat="server" Visible="false" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="Código" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:TemplateField HeaderText="Documentada"><ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("terminado") %>' Visible="false" /><asp:Label ID="lblTerminado" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkDocumentar" runat="server" CommandName="DOCUMENTAR" CommandArgument='<%# Eval("idEstudioAmenaza") %>' Text="Documentar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2">Documentación de amenazas</asp:ListItem>
<asp:ListItem Value="3">Amenazas por dependencia</asp:ListItem>
<asp:ListItem Value="4">Amenazas por escenario</asp:ListItem>
<asp:ListItem Value="5">Amenazas por riesgo</asp:ListItem>
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
