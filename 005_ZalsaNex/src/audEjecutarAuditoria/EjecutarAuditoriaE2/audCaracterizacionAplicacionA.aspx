<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audCaracterizacionAplicacionA" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdAplicacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCaracterizacionAplicacion" runat="server" Text="Caracterización de la aplicación" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNombreAplicacion" runat="server" Text="Nombre de la aplicación" />
<asp:Label ID="lblAsterisco1" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:TextBox ID="txtNombreAplicacion" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreAplicacion" runat="server" ControlToValidate="txtNombreAplicacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreAplicacionObligatorio" runat="server" Text="Nombre de la aplicación obligatorio" />
<asp:CustomValidator ID="cvNombreAplicacion" runat="server" ControlToValidate="txtNombreAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProcesoApoyo" runat="server" Text="Proceso de negocio que apoya" />
<asp:TextBox ID="txtProcesoApoyo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvProcesoApoyo" runat="server" ControlToValidate="txtProcesoApoyo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblObjetivoAplicacion" runat="server" Text="<%$ Resources:Idioma, lblObjetivoAplicacion %>" />
<asp:TextBox ID="txtObjetivoAplicacion" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvObjetivoAplicacion" runat="server" ControlToValidate="txtObjetivoAplicacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblInformacionManeja" runat="server" Text="Información que maneja" />
<asp:TextBox ID="txtInformacionManeja" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvInformacionManeja" runat="server" ControlToValidate="txtInformacionManeja" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEntrada" runat="server" Text="Entradas" />
<asp:TextBox ID="txtEntrada" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvEntrada" runat="server" ControlToValidate="txtEntrada" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSalida" runat="server" Text="Salidas" />
<asp:TextBox ID="txtSalida" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvSalida" runat="server" ControlToValidate="txtSalida" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProveedor" runat="server" Text="Proveedores" />
<asp:TextBox ID="txtProveedor" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvProveedor" runat="server" ControlToValidate="txtProveedor" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCliente" runat="server" Text="Clientes" />
<asp:TextBox ID="txtCliente" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvCliente" runat="server" ControlToValidate="txtCliente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionEscenario %>" />
<asp:Label ID="lblAsterisco0" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idEscenario" HeaderText="Código" />
<asp:BoundField DataField="descripcionEscenario" HeaderText="Escenario" />
<asp:BoundField DataField="detalleEscenario" HeaderText="Detalle" />
</Columns>
</asp:GridView>
<asp:LinkButton ID="lnkSiguiente" runat="server" Text="<%$ Resources:Idioma, lblSiguiente %>" CausesValidation="false" />
<asp:Label ID="lblSiguiente" runat="server" Visible="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" CausesValidation="false" />
</asp:Content>
