<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audCaracterizacionProcesoA" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdProceso" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblCaracterizacionProceso" runat="server" Text="Caracterizacion proceso" />
<asp:Label ID="lblCaracterizacionTI" runat="server" Text="Caracterizacion TI" />
<asp:Label ID="lblCaracterizacionIT" runat="server" Text="Caracterizacion IT" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblObjetivos" runat="server" Text="<%$ Resources:Idioma, lblObjetivos %>" />
<asp:TextBox ID="txtNombreProceso" runat="server" />
<asp:RequiredFieldValidator ID="rfvNombreProceso" runat="server" ControlToValidate="txtNombreProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreProcesoObligatorio" runat="server" Text="Nombre proceso obligatorio" />
<asp:CustomValidator ID="cvNombreProceso" runat="server" ControlToValidate="txtNombreProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtObjetivo" runat="server" />
<asp:CustomValidator ID="cvObjetivo" runat="server" ControlToValidate="txtObjetivo" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblInicioEstudio" runat="server" Text="Inicio estudio" />
<asp:Label ID="lblFinProceso" runat="server" Text="Fin proceso" />
<asp:TextBox ID="txtInicioProceso" runat="server" />
<asp:CustomValidator ID="cvInicioProceso" runat="server" ControlToValidate="txtInicioProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtFinProceso" runat="server" />
<asp:CustomValidator ID="cvFinProceso" runat="server" ControlToValidate="txtFinProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblEntradas" runat="server" Text="Entradas" />
<asp:Label ID="lblSalidas" runat="server" Text="Salidas" />
<asp:TextBox ID="txtEntradas" runat="server" />
<asp:CustomValidator ID="cvEntradas" runat="server" ControlToValidate="txtEntradas" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtSalidas" runat="server" />
<asp:CustomValidator ID="cvSalidas" runat="server" ControlToValidate="txtSalidas" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProveedores" runat="server" Text="Proveedores" />
<asp:Label ID="lblClientes" runat="server" Text="Clientes" />
<asp:TextBox ID="txtProveedores" runat="server" />
<asp:CustomValidator ID="cvProveedores" runat="server" ControlToValidate="txtProveedores" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtClientes" runat="server" />
<asp:CustomValidator ID="cvClientes" runat="server" ControlToValidate="txtClientes" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionEscenario" runat="server" Text="<%$ Resources:Idioma, lblSeleccionEscenario %>" />
<asp:Label ID="lblAsterisco0" runat="server" Text="Asterisco" />
<asp:GridView ID="gvListaEscenario" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<asp:LinkButton ID="lnkSiguiente" runat="server" Text="Siguiente" />
<asp:Label ID="lblSiguiente" runat="server" Text="<%$ Resources:Idioma, lblSiguiente %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:Content>
