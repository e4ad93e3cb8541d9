<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MantRefPapeles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblServerSavePath" runat="server" Text="Server save path" />
<asp:Label ID="lblTargetPath" runat="server" Text="Target path" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblReferenciapapelesdetrabajo" runat="server" Text="Referenciapapelesdetrabajo" />
<asp:Label ID="lblExisteArchivoIgualNombre" runat="server" Text="Existe archivo igual nombre" />
<asp:Label ID="lblErrorCargueArchivos" runat="server" Text="Error cargue archivos" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:TextBox ID="txtRequerimiento" runat="server" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Papel">Papel</asp:ListItem><asp:ListItem Value="Magnetico">Magnetico</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" />
<asp:RequiredFieldValidator ID="rfvArchivo" runat="server" ControlToValidate="MyFile" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblArchivoObligatorio" runat="server" Text="Archivo obligatorio" />
<asp:TextBox ID="txtReferencia" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtArchivo" runat="server" ControlToValidate="txtReferencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRefPapelObligatoria" runat="server" Text="Ref papel obligatoria" />
<asp:CustomValidator ID="cvreferencia" runat="server" ControlToValidate="txtReferencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnagregar" runat="server" Text="Agregar" />
</asp:Content>
