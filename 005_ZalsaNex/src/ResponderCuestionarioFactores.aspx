<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResponderCuestionarioFactores" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdPlanAnualAuditoria" runat="server" Visible="false" />
<asp:Label ID="lblIdFactorRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdRespuestaFactor" runat="server" Visible="false" />
<asp:Label ID="lblUnicaRespuesta" runat="server" Visible="false" />
<asp:Label ID="lblPonderacionFactor" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Cuestionario de factores de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblProcesoAuditar" runat="server" Visible="false" />
<table id="tblListaFactores" runat="server">
<tr><td>
<asp:Label ID="lblFactores" runat="server" Text="<%$ Resources:Idioma, lblFactores %>" />
<asp:GridView ID="gvListaFactores" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idFactorRiesgo" HeaderText="Id" />
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:BoundField DataField="ponderacion" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespondido %>">
<ItemTemplate><asp:Label ID="lblSi" runat="server" Text='<%# Eval("respondido") %>' Visible="false" /><asp:Label ID="lblRespondido" runat="server" /></ItemTemplate>
</asp:TemplateField>
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkResponder" runat="server" CommandName="RESPONDER" CommandArgument='<%# Eval("idFactorRiesgo") %>' Text="<%$ Resources:Idioma, lblResponder %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</td></tr>
</table>
<table id="tblRespuestas" runat="server" visible="false">
<tr><td>
<asp:Label ID="lblFactor" runat="server" Text="<%$ Resources:Idioma, lblFactor %>" />
<asp:GridView ID="gvRespuestasFactor" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><input type="radio" name="rbtRespuesta" value="<%# Eval("idRespuestaFactor") %>" <%# Eval("seleccionada") %> /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><input type="checkbox" name="chkRespuesta" value="<%# Eval("idRespuestaFactor") %>" <%# Eval("seleccionada") %> /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespuesta %>">
<ItemTemplate><asp:Label ID="lblIdFactorRiesgoEntidad" runat="server" Text='<%# Eval("idFactorRiesgoEntidad") %>' Visible="false" /><%# Eval("descripcionRespuesta") %></ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="pesoRespuesta" HeaderText="<%$ Resources:Idioma, lblPesoRespuesta %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnVolverDos" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" Visible="false" />
</td></tr>
</table>
</asp:Content>
