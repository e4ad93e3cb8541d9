<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditores" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeCierraEtapa" runat="server" Text="Con el avance de todos los auditores la etapa se puede cerrar" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Avance de los auditores" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblAuditoriaCerrada" runat="server" />
<asp:Label ID="lblAuditoriaTerminada" runat="server" />
<asp:Label ID="lblEtapasAuditoria" runat="server" Text="Horas por auditor y etapa" />
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvListaAvanceAuditor" runat="server" AutoGenerateColumns="true" SelectedIndex="0">
<Columns>
<asp:CommandField ShowSelectButton="true" SelectText="<%$ Resources:Idioma, lblSeleccionar %>" />
</Columns>
</asp:GridView>
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:GridView ID="gvListaEtapas" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="descripcion" HeaderText="Etapa" />
<asp:BoundField DataField="nombreresponsabilidad" HeaderText="Responsabilidad" />
<asp:BoundField DataField="porcentaje" HeaderText="%" />
<asp:BoundField DataField="HorasporAuditor" HeaderText="Horas asignadas" DataFormatString="{0:0.##}" />
<asp:TemplateField HeaderText="Horas reales">
<ItemTemplate>
<asp:Label ID="lblIdEtapa" runat="server" Text='<%# Eval("idEtapa") %>' Visible="false" />
<asp:Label ID="lblHorasReales" runat="server" Text='<%# Eval("horasreales") %>' />
<asp:TextBox ID="txtHorasReales" runat="server" Text='<%# Eval("horasreales") %>' />
</ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="diferencia" HeaderText="Diferencia" DataFormatString="{0:0.##}" />
<asp:BoundField DataField="porcentajediferencia" HeaderText="% avance" />
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btncerrarE5" runat="server" Text="Cerrar etapa 5" Visible="false" />
<asp:Button ID="btncerrarE6" runat="server" Text="Cerrar etapa 6" Visible="false" />
<asp:Button ID="btncerrarE7" runat="server" Text="Cerrar etapa 7" Visible="false" />
</asp:Content>
