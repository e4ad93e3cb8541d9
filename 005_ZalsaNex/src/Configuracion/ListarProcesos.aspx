<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarProcesos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdProcesoEmpresa" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblNoProceso" runat="server" Text="No proceso" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:MultiView ID="mvProceso" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:GridView ID="gvListaProcesos" runat="server" AutoGenerateColumns="true" AllowPaging="true">
<Columns>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblBusqueda" runat="server" Text="Busqueda" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblProceso" runat="server" Text="<%$ Resources:Idioma, lblProceso %>" />
<asp:TextBox ID="txtProceso" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Label ID="lblDetalleProceso" runat="server" Text="Detalle proceso" />
<asp:TextBox ID="txtDetalleProceso" runat="server" />
<asp:RequiredFieldValidator ID="rfvDetalleProceso" runat="server" ControlToValidate="txtDetalleProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDetalleObligatorio" runat="server" Text="<%$ Resources:Idioma, lblDetalleObligatorio %>" />
<asp:CustomValidator ID="cvDetalleProceso" runat="server" ControlToValidate="txtDetalleProceso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Label ID="lblTipoProceso" runat="server" Text="<%$ Resources:Idioma, lblTipoProceso %>" />
<asp:DropDownList ID="drpTipoProceso" runat="server" />
<asp:RequiredFieldValidator ID="rfvTipoProceso" runat="server" ControlToValidate="drpTipoProceso" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMacroproceso" runat="server" Text="Macroproceso" />
<asp:DropDownList ID="drpMacroproceso" runat="server" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
