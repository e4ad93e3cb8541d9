<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarEmpresa" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Text="0" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:MultiView ID="mwEditarEmpresa" runat="server" ActiveViewIndex="0">
<asp:View ID="vwEmpresa" runat="server">
<asp:Label ID="lblEditarEmpresa" runat="server" Text="Editar empresa" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblMensaje" runat="server" Text="Datos de la empresa nueva" />
<asp:Label ID="lblErrorCargueArchivos" runat="server" Visible="false" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:TextBox ID="txtNombreEmpresa" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvNombreEmpresa" runat="server" ControlToValidate="txtNombreEmpresa" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblValidacionNombre" runat="server" Text="<%$ Resources:Idioma, lblValidacionNombre %>" />
<asp:CustomValidator ID="cvNombreEmpresa" runat="server" ControlToValidate="txtNombreEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionEmpresa" runat="server" Text="Descripcion empresa" />
<asp:TextBox ID="txtDescripcionEmpresa" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDescripcionEmpresa" runat="server" ControlToValidate="txtDescripcionEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechaC" runat="server" Text="Fecha de constitución" />
<asp:TextBox ID="txtFechaC" runat="server" MaxLength="10" />
<asp:CustomValidator ID="cvFechaC" runat="server" ControlToValidate="txtFechaC" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvValidadorFecha" runat="server" ControlToValidate="txtFechaC" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFormatoFecha" runat="server" Text="dd/mm/aaaa" Visible="false" />
<asp:Label ID="lblDireccion" runat="server" Text="Direccion" />
<asp:TextBox ID="txtDireccion" runat="server" MaxLength="100" />
<asp:CustomValidator ID="cvDireccion" runat="server" ControlToValidate="txtDireccion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCiudad" runat="server" Text="<%$ Resources:Idioma, lblCiudad %>" />
<asp:TextBox ID="txtCiudad" runat="server" MaxLength="50" />
<asp:CustomValidator ID="cvCiudad" runat="server" ControlToValidate="txtCiudad" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblTelefono" runat="server" Text="<%$ Resources:Idioma, lblTelefono %>" />
<asp:TextBox ID="txtTelefono" runat="server" MaxLength="50" />
<asp:CustomValidator ID="cvTelefono" runat="server" ControlToValidate="txtTelefono" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCodigo" runat="server" Text="<%$ Resources:Idioma, lblCodigo %>" />
<asp:Label ID="lblLogoActual" runat="server" Visible="false" />
<asp:Label ID="lblNombreLogo" runat="server" />
<asp:FileUpload ID="fuLogo" runat="server" />
<asp:Label ID="lblErrorArchivo" runat="server" Visible="false" />
<asp:Label ID="lblContacto" runat="server" Text="<%$ Resources:Idioma, lblContacto %>" />
<asp:GridView ID="gvContacto" runat="server" AutoGenerateColumns="false" DataKeyNames="idContacto">
<Columns>
<asp:BoundField DataField="nombreContacto" HeaderText="Nombre" />
<asp:BoundField DataField="cargo" HeaderText="Cargo" />
<asp:BoundField DataField="telefonos" HeaderText="Teléfonos" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idContacto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idContacto") %>' CausesValidation="false" Text="Eliminar" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAdicionar" runat="server" Text="Adicionar contacto" CausesValidation="false" />
<asp:Label ID="lblTipoE" runat="server" Text="Tipo de empresa" />
<asp:DropDownList ID="drpTipoE" runat="server" />
<asp:Label ID="lblSectorE" runat="server" Text="Sector económico" />
<asp:DropDownList ID="drpSectorE" runat="server" />
<asp:Label ID="lblMetodo" runat="server" Text="Metodo" />
<asp:DropDownList ID="drpMetodo" runat="server" />
<asp:RequiredFieldValidator ID="rvfTipoE" runat="server" ControlToValidate="drpTipoE" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvSectorE" runat="server" ControlToValidate="drpSectorE" ErrorMessage="*" Display="Dynamic" />
<asp:RequiredFieldValidator ID="rfvMetodo" runat="server" ControlToValidate="drpMetodo" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnAdicionarTE" runat="server" Text="Adicionar tipo" CausesValidation="false" />
<asp:Button ID="btnVerSE" runat="server" Text="Ver sectores" CausesValidation="false" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblTituloContacto" runat="server" Text="Titulo contacto" />
<asp:Label ID="lblIdContacto" runat="server" Text="Id" Visible="false" />
<asp:TextBox ID="txtIdContacto" runat="server" Visible="false" />
<asp:Label ID="lblNombreContacto" runat="server" Text="Nombre contacto" />
<asp:TextBox ID="txtNombreContacto" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rvNombreContacto" runat="server" ControlToValidate="txtNombreContacto" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCargoContacto" runat="server" Text="Cargo contacto" />
<asp:TextBox ID="txtCargoContacto" runat="server" MaxLength="100" />
<asp:Label ID="lblTelContacto" runat="server" Text="Tel contacto" />
<asp:TextBox ID="txtTelContacto" runat="server" MaxLength="50" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
