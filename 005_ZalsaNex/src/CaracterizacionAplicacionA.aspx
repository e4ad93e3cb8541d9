<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CaracterizacionAplicacionA" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdAplicacion" runat="server" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblCaracterizacionAplicacion" runat="server" Text="Caracterizacion aplicacion" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombreAplicacion" runat="server" Text="Nombre aplicacion" />
<asp:Label ID="lblProcesoApoyo" runat="server" Text="Proceso apoyo" />
<asp:TextBox ID="txtNombreAplicacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreAplicacion" runat="server" ControlToValidate="txtNombreAplicacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreAplicacionObligatorio" runat="server" Text="Nombre aplicacion obligatorio" />
<asp:CustomValidator ID="cvNombreAplicacion" runat="server" ControlToValidate="txtNombreAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtProcesoApoyo" runat="server" />
<asp:CustomValidator ID="cvProcesoApoyo" runat="server" ControlToValidate="txtProcesoApoyo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblObjetivoAplicacion" runat="server" Text="<%$ Resources:Idioma, lblObjetivoAplicacion %>" />
<asp:Label ID="lblInformacionManeja" runat="server" Text="Informacion maneja" />
<asp:TextBox ID="txtObjetivoAplicacion" runat="server" />
<asp:CustomValidator ID="cvObjetivoAplicacion" runat="server" ControlToValidate="txtObjetivoAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtInformacionManeja" runat="server" />
<asp:CustomValidator ID="cvInformacionManeja" runat="server" ControlToValidate="txtInformacionManeja" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEntrada" runat="server" Text="Entrada" />
<asp:Label ID="lblSalida" runat="server" Text="Salida" />
<asp:TextBox ID="txtEntrada" runat="server" />
<asp:CustomValidator ID="cvEntrada" runat="server" ControlToValidate="txtEntrada" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtSalida" runat="server" />
<asp:CustomValidator ID="cvSalida" runat="server" ControlToValidate="txtSalida" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProveedor" runat="server" Text="Proveedor" />
<asp:Label ID="lblCliente" runat="server" Text="Cliente" />
<asp:TextBox ID="txtProveedor" runat="server" />
<asp:CustomValidator ID="cvProveedor" runat="server" ControlToValidate="txtProveedor" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtCliente" runat="server" />
<asp:CustomValidator ID="cvCliente" runat="server" ControlToValidate="txtCliente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionEscenario %>" />
<asp:Label ID="lblAsterisco0" runat="server" Text="Asterisco" />
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkEscenario" runat="server" /><asp:Label ID="lblIdEstudioEscenario" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnEscenarios" runat="server" Text="Escenarios" />
<asp:LinkButton ID="lnkSiguiente" runat="server" Text="Siguiente" />
<asp:Label ID="lblSiguiente" runat="server" Text="<%$ Resources:Idioma, lblSiguiente %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
