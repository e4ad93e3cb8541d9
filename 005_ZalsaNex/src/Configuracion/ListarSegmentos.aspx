<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarSegmentos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdSegmento" runat="server" Visible="false" />
<asp:Label ID="lblIdAgente" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblListadoSegmento" runat="server" Text="Segmentos" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblAgenteG" runat="server" Text="Agente generador" />
<asp:Label ID="lblNombreAgenteG" runat="server" />
<asp:Label ID="lblNoSegmento" runat="server" Visible="false" />
<asp:GridView ID="gvListaSegmentos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idSegmento" HeaderText="Id" />
<asp:BoundField DataField="nombreSegmento" HeaderText="Segmento" />
<asp:BoundField DataField="descripcionSegmento" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idSegmento") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idSegmento") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarSegmento" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
