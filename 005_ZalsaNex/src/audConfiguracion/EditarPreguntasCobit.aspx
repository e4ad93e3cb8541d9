<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarPreguntasCobit" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdPregunta" runat="server" Visible="false" />
<asp:Label ID="lblIdCriterio" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblMantenimientoCriterioCobit" runat="server" Text="Pregunta COBIT" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lbldescripcion" runat="server" Text="Pregunta" />
<asp:TextBox ID="txtDescripcion" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblRespuesta" runat="server" Text="<%$ Resources:Idioma, lblRespuesta %>" />
<asp:DropDownList ID="drpPeso" runat="server" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnAdicionar" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" Visible="false" />
</asp:Content>
