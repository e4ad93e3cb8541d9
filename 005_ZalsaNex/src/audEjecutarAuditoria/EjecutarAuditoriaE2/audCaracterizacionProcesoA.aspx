<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audCaracterizacionProcesoA" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdProceso" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCaracterizacionProceso" runat="server" Text="Caracterización del proceso" Visible="false" />
<asp:Label ID="lblCaracterizacionTI" runat="server" Text="Caracterización TI" Visible="false" />
<asp:Label ID="lblCaracterizacionIT" runat="server" Text="Caracterización IT" Visible="false" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre del proceso" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:TextBox ID="txtNombreProceso" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreProceso" runat="server" ControlToValidate="txtNombreProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreProcesoObligatorio" runat="server" Text="Nombre del proceso obligatorio" />
<asp:CustomValidator ID="cvNombreProceso" runat="server" ControlToValidate="txtNombreProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblObjetivos" runat="server" Text="<%$ Resources:Idioma, lblObjetivos %>" />
<asp:TextBox ID="txtObjetivo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvObjetivo" runat="server" ControlToValidate="txtObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblInicioEstudio" runat="server" Text="Inicio del proceso" />
<asp:TextBox ID="txtInicioProceso" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvInicioProceso" runat="server" ControlToValidate="txtInicioProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFinProceso" runat="server" Text="Fin del proceso" />
<asp:TextBox ID="txtFinProceso" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvFinProceso" runat="server" ControlToValidate="txtFinProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEntradas" runat="server" Text="Entradas" />
<asp:TextBox ID="txtEntradas" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvEntradas" runat="server" ControlToValidate="txtEntradas" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSalidas" runat="server" Text="Salidas" />
<asp:TextBox ID="txtSalidas" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvSalidas" runat="server" ControlToValidate="txtSalidas" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProveedores" runat="server" Text="Proveedores" />
<asp:TextBox ID="txtProveedores" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvProveedores" runat="server" ControlToValidate="txtProveedores" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblClientes" runat="server" Text="Clientes" />
<asp:TextBox ID="txtClientes" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvClientes" runat="server" ControlToValidate="txtClientes" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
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
