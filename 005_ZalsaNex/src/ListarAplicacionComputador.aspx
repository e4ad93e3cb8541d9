<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAplicacionComputador" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdAplicacionComputador" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Relacion amenazas riesgos" />
<asp:MultiView ID="mvAplicacionComputador" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoAplicacion" runat="server" Text="No aplicacion" />
<asp:GridView ID="gvListaAplicacionComputador" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="nombre">nombre</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarPunto" runat="server" Text="Agregar punto" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblNombreAplicativo" runat="server" Text="Nombre aplicativo" />
<asp:TextBox ID="txtNombreAplicativo" runat="server" />
<asp:Label ID="lblObjetivoAplicacion" runat="server" Text="<%$ Resources:Idioma, lblObjetivoAplicacion %>" />
<asp:TextBox ID="txtObjetivoAplicacion" runat="server" />
<asp:Label ID="lblDatosAplicativo" runat="server" Text="<%$ Resources:Idioma, lblDatosAplicativo %>" />
<asp:TextBox ID="txtDatosAplicativo" runat="server" />
<asp:Label ID="lblTipoProcesamiento" runat="server" Text="<%$ Resources:Idioma, lblTipoProcesamiento %>" />
<asp:DropDownList ID="drpTipoProcesamiento" runat="server" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
<asp:Button ID="btnDeshacer" runat="server" Text="Deshacer" />
</asp:View>
</asp:MultiView>
</asp:Content>
