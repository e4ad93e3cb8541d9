<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConfiguracionMensajesRecordatorio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblTipoSeguimiento" runat="server" Text="Tipo seguimiento" />
<asp:Label ID="lblTipoResponsabilidad" runat="server" Text="Tipo responsabilidad" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblResultadosporSitioyamenaza" runat="server" Text="Resultadospor sitioyamenaza" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Envio alertas RI" Value="0" /><asp:MenuItem Text="Envio alertas AA" Value="1" /><asp:MenuItem Text="Envio alertas RS" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="mvEnvioAlertas" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEnvioAlertasRI" runat="server">
<asp:Label ID="lblAsunto" runat="server" Text="<%$ Resources:Idioma, lblAsunto %>" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:TextBox ID="txtAsuntoRI" runat="server" />
<asp:Label ID="lblMensaje" runat="server" Text="Mensaje" />
<asp:Label ID="lblAsterisco0" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtMensajeParrafoInicialRI" runat="server" />
<asp:Label ID="lblMensajeParrafoCentral" runat="server" Text="Mensaje parrafo central" />
<asp:TextBox ID="txtMensajeParrafoCentralRI" runat="server" />
<asp:Label ID="lblMensajeFirmaRI" runat="server" Text="Mensaje firma RI" />
<asp:Label ID="lblAsterisco1" runat="server" Text="Asterisco" />
<asp:Label ID="lblUsuario" runat="server" Text="<%$ Resources:Idioma, lblUsuario %>" />
<asp:DropDownList ID="drpusuarioResponsableImplantar" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar" runat="server" ControlToValidate="drpusuarioResponsableImplantar" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga" runat="server" Text="Drpusuario responsable implantarrobliga" />
<asp:Label ID="lblCodigoNoValidoUsuarioRI" runat="server" Text="Codigo no valido usuario RI" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioRI" runat="server" Text="Debe seleccionar criterio usuario RI" />
<asp:Label ID="lblNoUsuarioRI" runat="server" Text="No usuario RI" />
<asp:Label ID="lblBuscarUsuariosRI" runat="server" Text="Buscar usuarios RI" />
<asp:RadioButtonList ID="rblCriterioUsuariosRI" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosRI" runat="server" />
<asp:Button ID="btnBuscarUsuariosRI" runat="server" Text="Buscar usuarios RI" />
<asp:Label ID="lblCargo" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargoResponsableImplantar" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaResponsableImplantar" runat="server" Text="MSG envia alerta responsable implantar" />
</asp:View>
<asp:View ID="vwEnvioAlertasAA" runat="server">
<asp:Label ID="lblAsuntoAA" runat="server" Text="Asunto AA" />
<asp:Label ID="lblAsterisco2" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtAsuntoAA" runat="server" />
<asp:Label ID="lblMensajeAA" runat="server" Text="Mensaje AA" />
<asp:Label ID="lblAsterisco3" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtMensajeParrafoInicialAA" runat="server" />
<asp:Label ID="lblMensajeParrafoCentralAA" runat="server" Text="Mensaje parrafo central AA" />
<asp:TextBox ID="txtMensajeParrafoCentralAA" runat="server" />
<asp:Label ID="lblMensajeFirmaAA" runat="server" Text="Mensaje firma AA" />
<asp:Label ID="lblAsterisco4" runat="server" Text="Asterisco" />
<asp:Label ID="lblUsuarioAA" runat="server" Text="Usuario AA" />
<asp:DropDownList ID="drpusuarioAA" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar0" runat="server" ControlToValidate="drpusuarioAA" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga0" runat="server" Text="Drpusuario responsable implantarrobliga" />
<asp:Label ID="lblCodigoNoValidoUsuarioAA" runat="server" Text="Codigo no valido usuario AA" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioAA" runat="server" Text="Debe seleccionar criterio usuario AA" />
<asp:Label ID="lblNoUsuarioAA" runat="server" Text="No usuario AA" />
<asp:Label ID="lblBuscarUsuariosAA" runat="server" Text="Buscar usuarios AA" />
<asp:RadioButtonList ID="rblCriterioUsuariosAA" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosAA" runat="server" />
<asp:Button ID="btnBuscarUsuariosAA" runat="server" Text="Buscar usuarios AA" />
<asp:Label ID="lblCargo0" runat="server" Text="Cargo" />
<asp:DropDownList ID="drpCargoAA" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaAuditorAsignado" runat="server" Text="MSG envia alerta auditor asignado" />
</asp:View>
<asp:View ID="vwEnvioAlertasRS" runat="server">
<asp:Label ID="lblAsuntoRS" runat="server" Text="Asunto RS" />
<asp:Label ID="lblAsterisco5" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtAsuntoRS" runat="server" />
<asp:Label ID="lblMensajeRS" runat="server" Text="Mensaje RS" />
<asp:Label ID="lblAsterisco6" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtMensajeParrafoInicialRS" runat="server" />
<asp:Label ID="lblMensajeParrafoCentralRS" runat="server" Text="Mensaje parrafo central RS" />
<asp:TextBox ID="txtMensajeParrafoCentralRS" runat="server" />
<asp:Label ID="lblMensajeFirmaRS" runat="server" Text="Mensaje firma RS" />
<asp:Label ID="lblAsterisco7" runat="server" Text="Asterisco" />
<asp:Label ID="lblUsuarioRS" runat="server" Text="Usuario RS" />
<asp:DropDownList ID="drpusuarioRS" runat="server" AutoPostBack="true" />
<asp:RequiredFieldValidator ID="rvdrpusuarioResponsableImplantar1" runat="server" ControlToValidate="drpusuarioRS" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbldrpusuarioResponsableImplantarrobliga1" runat="server" Text="Drpusuario responsable implantarrobliga" />
<asp:Label ID="lblCodigoNoValidoUsuarioRS" runat="server" Text="Codigo no valido usuario RS" />
<asp:Label ID="lblDebeSeleccionarCriterioUsuarioRS" runat="server" Text="Debe seleccionar criterio usuario RS" />
<asp:Label ID="lblNoUsuarioRS" runat="server" Text="No usuario RS" />
<asp:Label ID="lblBuscarUsuariosRS" runat="server" Text="Buscar usuarios RS" />
<asp:RadioButtonList ID="rblCriterioUsuariosRS" runat="server"><asp:ListItem Value="descripcion">descripcion</asp:ListItem><asp:ListItem Value="codigo">codigo</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterioUsuariosRS" runat="server" />
<asp:Button ID="btnBuscarUsuariosRS" runat="server" Text="Buscar usuarios RS" />
<asp:Label ID="lblCargoRS" runat="server" Text="Cargo RS" />
<asp:DropDownList ID="drpCargoRS" runat="server" />
<asp:Button ID="btnMSGEnviaAlertaResponsableSupervisar" runat="server" Text="MSG envia alerta responsable supervisar" />
</asp:View>
</asp:MultiView>
</asp:Content>
