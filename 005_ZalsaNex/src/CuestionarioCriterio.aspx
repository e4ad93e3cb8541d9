<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CuestionarioCriterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdRespuesta" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:DropDownList ID="drpCaracteristica" runat="server" AutoPostBack="true" />
<asp:Label ID="SinRespuesta" runat="server" Visible="false" />
<asp:GridView ID="gvCuestionario" runat="server" AutoGenerateColumns="false" DataKeyNames="idCuestionarioCriterio">
<Columns>
<asp:BoundField DataField="idPregunta" HeaderText="Id" />
<asp:BoundField DataField="descripcionPregunta" HeaderText="Pregunta" />
<asp:TemplateField HeaderText="Respuesta"><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" /><asp:Label ID="lblRespuesta" runat="server" Visible="false" Text='<%# Eval("idRespuesta") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Comentario"><ItemTemplate><asp:TextBox ID="txtComentario" runat="server" MaxLength="4000" Text='<%# Eval("Comentario") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
