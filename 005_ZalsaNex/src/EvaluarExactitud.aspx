<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluarExactitud" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdPerfil" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblResponderCuestionario" runat="server" Text="Evaluación de la exactitud" />
<asp:Label ID="lblSeleccionUnSitio" runat="server" Text="Seleccione un sitio" />
<asp:DropDownList ID="drpSitio" runat="server" AutoPostBack="true" />
<asp:Label ID="lblSeleccionUnaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblSeleccionUnaAmenaza %>" />
<asp:DropDownList ID="drpAmenaza" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvResultadosEvaluacion" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="puntajeMaximoPosible" HeaderText="Puntaje máximo" />
<asp:BoundField DataField="puntajeObtenido" HeaderText="Puntaje obtenido" />
<asp:TemplateField HeaderText="% exactitud"><ItemTemplate><asp:Label ID="lblPorcentaje" runat="server" Text='<%# Eval("porcentajeCumplimiento") %>' /><asp:Label ID="lblColorPE" runat="server" Visible="false" Text='<%# Eval("ColorProteccion") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("ColorRiesgoResidual") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionProteccionexistente" HeaderText="Protección existente" />
<asp:BoundField DataField="DescripcionRangoPorcentajeCumplimiento" HeaderText="Rango" />
<asp:BoundField DataField="descripcionRiesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<asp:Label ID="lblControlesVerificados" runat="server" Text="Cifras críticas verificadas" />
<asp:GridView ID="gvCifra" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCifra" HeaderText="Id" />
<asp:BoundField DataField="descripcion" HeaderText="Cifra crítica" />
<asp:BoundField DataField="texto" HeaderText="Respuesta" />
<asp:BoundField DataField="valorRespuesta" HeaderText="Valor" />
<asp:BoundField DataField="comentario" HeaderText="Comentario" />
</Columns>
</asp:GridView>
<asp:Label ID="lblHallazgoAuditoria" runat="server" />
<asp:Label ID="lblDescribeHallazgo" runat="server" />
<asp:DropDownList ID="drpReportes" runat="server"><asp:ListItem Value="2">Resultados de la evaluación</asp:ListItem><asp:ListItem Value="3">Hallazgos de la evaluación</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
