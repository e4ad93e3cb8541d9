<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EstablecerRelCategoriaAmenaza" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdCategoriaRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstablecerRelCategoriaAmenaza" runat="server" Text="Relacionar la categoría de riesgo con amenazas" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblRelacionExito" runat="server" Text="<%$ Resources:Idioma, lblRelacionExito %>" Visible="false" />
<asp:Label ID="lblRiesgo" runat="server" Text="<%$ Resources:Idioma, lblCategoria %>" />
<asp:Label ID="lblDescripcionRiesgo" runat="server" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoAmenaza" runat="server" Visible="false" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="descripcionAmenaza" HeaderText="Amenaza" />
<asp:BoundField DataField="detalleAmenaza" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEstablecerRelacion" runat="server" CommandName="ESTABLECER RELACION" CommandArgument='<%# Eval("idAmenaza") %>' CausesValidation="false" Text="Relacionar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="descripcion">Descripción</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
</asp:Content>
