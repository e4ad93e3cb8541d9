<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConfiguracionMensajesRecordatorio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Mensajes de seguimiento" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Text="por responsabilidad" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Mensajes recordatorios" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Responsables de implantar" Value="0" /><asp:MenuItem Text="Auditores asignados" Value="1" /><asp:MenuItem Text="Responsables de supervisar" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvEnvioAlertas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEnvioAlertasRI" runat="server">
<asp:Label ID="lblAsunto" runat="server" Text="<%$ Resources:Idioma, lblAsunto %>" />
<asp:Label ID="lblAsterisco" runat="server" Text="*" />
<asp:TextBox ID="txtAsuntoRI" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Párrafo inicial" />
<asp:Label ID="lblAsterisco0" runat="server" Text="*" />
<asp:TextBox ID="txtMensajeParrafoInicialRI" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeParrafoCentral" runat="server" Text="Párrafo central" />
<asp:TextBox ID="txtMensajeParrafoCentralRI" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeFirmaRI" runat="server" Text="Firma" />
<asp:Label ID="lblAsterisco1" runat="server" Text="*" />
<asp:Label ID="lblUsuario" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:DropDownList ID="drpusuarioResponsableImplantar" runat="server" AutoPostBack="true" CausesValidation="false" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar" runat="server" ControlToValidate="drpusuarioResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga" runat="server" Text="Usuario obligatorio" />
<asp:Label ID="lblCodigoNoValidoUsuarioRI" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioRI" runat="server" Visible="false" />
<asp:Label ID="lblNoUsuarioRI" runat="server" Visible="false" />
<asp:Label ID="lblBuscarUsuariosRI" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioUsuariosRI" runat="server"><asp:ListItem Value="descripcion" Text="Nombre" /><asp:ListItem Value="codigo" Text="Código" /></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosRI" runat="server" />
<asp:Button ID="btnBuscarUsuariosRI" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoResponsableImplantar" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaResponsableImplantar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwEnvioAlertasAA" runat="server">
<asp:Label ID="lblAsuntoAA" runat="server" Text="<%$ Resources:Idioma, lblAsunto %>" />
<asp:Label ID="lblAsterisco2" runat="server" Text="*" />
<asp:TextBox ID="txtAsuntoAA" runat="server" />
<asp:Label ID="lblMensajeAA" runat="server" Text="Párrafo inicial" />
<asp:Label ID="lblAsterisco3" runat="server" Text="*" />
<asp:TextBox ID="txtMensajeParrafoInicialAA" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeParrafoCentralAA" runat="server" Text="Párrafo central" />
<asp:TextBox ID="txtMensajeParrafoCentralAA" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeFirmaAA" runat="server" Text="Firma" />
<asp:Label ID="lblAsterisco4" runat="server" Text="*" />
<asp:Label ID="lblUsuarioAA" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:DropDownList ID="drpusuarioAA" runat="server" AutoPostBack="true" CausesValidation="false" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar0" runat="server" ControlToValidate="drpusuarioAA" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga0" runat="server" Text="Usuario obligatorio" />
<asp:Label ID="lblCodigoNoValidoUsuarioAA" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioAA" runat="server" Visible="false" />
<asp:Label ID="lblNoUsuarioAA" runat="server" Visible="false" />
<asp:Label ID="lblBuscarUsuariosAA" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioUsuariosAA" runat="server"><asp:ListItem Value="descripcion" Text="Nombre" /><asp:ListItem Value="codigo" Text="Código" /></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosAA" runat="server" />
<asp:Button ID="btnBuscarUsuariosAA" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblCargo0" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoAA" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaAuditorAsignado" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
<asp:View ID="vwEnvioAlertasRS" runat="server">
<asp:Label ID="lblAsuntoRS" runat="server" Text="<%$ Resources:Idioma, lblAsunto %>" />
<asp:Label ID="lblAsterisco5" runat="server" Text="*" />
<asp:TextBox ID="txtAsuntoRS" runat="server" />
<asp:Label ID="lblMensajeRS" runat="server" Text="Párrafo inicial" />
<asp:Label ID="lblAsterisco6" runat="server" Text="*" />
<asp:TextBox ID="txtMensajeParrafoInicialRS" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeParrafoCentralRS" runat="server" Text="Párrafo central" />
<asp:TextBox ID="txtMensajeParrafoCentralRS" runat="server" TextMode="MultiLine" />
<asp:Label ID="lblMensajeFirmaRS" runat="server" Text="Firma" />
<asp:Label ID="lblAsterisco7" runat="server" Text="*" />
<asp:Label ID="lblUsuarioRS" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:DropDownList ID="drpusuarioRS" runat="server" AutoPostBack="true" CausesValidation="false" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar1" runat="server" ControlToValidate="drpusuarioRS" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga1" runat="server" Text="Usuario obligatorio" />
<asp:Label ID="lblCodigoNoValidoUsuarioRS" runat="server" Visible="false" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioRS" runat="server" Visible="false" />
<asp:Label ID="lblNoUsuarioRS" runat="server" Visible="false" />
<asp:Label ID="lblBuscarUsuariosRS" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterioUsuariosRS" runat="server"><asp:ListItem Value="descripcion" Text="Nombre" /><asp:ListItem Value="codigo" Text="Código" /></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosRS" runat="server" />
<asp:Button ID="btnBuscarUsuariosRS" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" CausesValidation="false" />
<asp:Label ID="lblCargoRS" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoRS" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaResponsableSupervisar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
