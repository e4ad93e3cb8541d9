<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.Cuestionario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdRespuesta" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="<%$ Resources:Idioma, lblResponderCuestionario %>" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:MultiView ID="mvCuestionario" runat="server" ActiveViewIndex="0">
<asp:View ID="vwCuestionario" runat="server">
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccione un sitio" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaTecnica" runat="server" Text="Seleccione una técnica" />
<asp:DropDownList ID="drpTecnicasVerificacion" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSinMotivo" runat="server" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="false" DataKeyNames="idRespuestaSustantiva">
<Columns>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:TemplateField HeaderText="Cifra crítica"><ItemTemplate><asp:Label ID="lblCifraC" runat="server" Visible="false" Text='<%# Eval("idCifra") %>' /><asp:Label ID="lblDescripcionControl" runat="server" Text='<%# Eval("descripcion") %>' /><asp:Label ID="lblIdCifraCritica" runat="server" Visible="false" Text='<%# Eval("idCifraCriticaAmenaza") %>' /><asp:Label ID="lblIdTecnicaAuditoriaControl" runat="server" Visible="false" Text='<%# Eval("idTecnicaAuditoriaSeleccionada") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Respuesta"><ItemTemplate><asp:DropDownList ID="drpRespuesta" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpRespuesta_OnSelectedIndexChanged" /><asp:Label ID="lblIdRespuestaEmpresa" runat="server" Visible="false" Text='<%# Eval("idRespuestaContestada") %>' /><asp:Label ID="lblValorRespuesta" runat="server" Visible="false" Text='<%# Eval("Respondido") %>' /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkAsignarMotivos" runat="server" CommandName="SELECCIONAR" CommandArgument='<%# Container.DataItemIndex %>' CausesValidation="false" Text="Asignar motivos" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField HeaderText="Comentario"><ItemTemplate><asp:TextBox ID="txtComentario" runat="server" MaxLength="4000" Text='<%# Eval("Comentario") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarRespuesta" runat="server" Text="Guardar comentarios" />
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Lista de chequeo</asp:ListItem><asp:ListItem Value="3">Motivos de no conformidad</asp:ListItem><asp:ListItem Value="4">Lista de chequeo por amenaza</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwMotivo" runat="server">
<asp:Label ID="lblSitioPrueba" runat="server" />
<asp:Label ID="lblTecnicaAuditoria" runat="server" />
<asp:Label ID="lblCifra" runat="server" />
<asp:Label ID="lblSeleccioneMotivo" runat="server" Text="Seleccione los motivos de no conformidad" />
<asp:Label ID="lblDebeSeleccionarMotivo" runat="server" Text="Debe seleccionar al menos un motivo." Visible="false" />
<asp:GridView ID="gvListaMotivos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionMotivo" runat="server" /><asp:Label ID="lblSeleccionMotivo" runat="server" Visible="false" Text='<%# Eval("idMotivoIoNC") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idMotivoIoNC" HeaderText="Id" />
<asp:BoundField DataField="Motivo" HeaderText="Motivo" />
</Columns>
</asp:GridView>
<asp:Label ID="lblNoMotivos" runat="server" Visible="false" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnMantenimientoMotivos" runat="server" Text="Motivos de no conformidad" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
