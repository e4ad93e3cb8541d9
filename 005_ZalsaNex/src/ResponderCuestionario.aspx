<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResponderCuestionario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioOficina" runat="server" Visible="false" />
<asp:Label ID="lblIdMonitoreo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblTecnicaseleccionada" runat="server" Visible="false" />
<asp:Label ID="lblSitioSeleccionado" runat="server" Visible="false" />
<asp:Label ID="lblSitiosTerminados" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="<%$ Resources:Idioma, SitioPrueba %>" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaTecnica" runat="server" Text="Técnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<table id="tblControles" runat="server">
<tr><td>
<asp:GridView ID="gvControlesRespuesta" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idControl" HeaderText="Id" />
<asp:BoundField DataField="descripcionControl" HeaderText="<%$ Resources:Idioma, lblControl %>" />
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblRespuesta %>"><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:Label ID="lblIdRespuestaEmpresa" runat="server" Visible="false" Text='<%# Eval("idRespuestaContestada") %>' /><asp:Label ID="lblValorRespuesta" runat="server" Visible="false" Text='<%# Eval("valorRespuesta") %>' /><asp:Label ID="lblIdTecnicaAuditoriaControl" runat="server" Visible="false" Text='<%# Eval("idTecnicaAuditoriaControl") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="<%$ Resources:Idioma, lblComentario %>"><ItemTemplate><asp:TextBox ID="txtComentario" runat="server" Text='<%# Eval("comentario") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAsignarMotivos" runat="server" CommandName="SELECCIONAR" CommandArgument='<%# Eval("idTecnicaAuditoriaControl") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblAsignarMotivos %>" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Lista de comprobación diligenciada</asp:ListItem><asp:ListItem Value="3">Motivos de incumplimiento por sitio</asp:ListItem><asp:ListItem Value="4">Lista de comprobación diligenciada por amenaza</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</td></tr>
</table>
</asp:Content>
