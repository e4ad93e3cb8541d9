<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MantRefPapeles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblServerSavePath" runat="server" Visible="false" />
<asp:Label ID="lblTargetPath" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblReferenciapapelesdetrabajo" runat="server" Text="Referencia de papeles de trabajo" />
<asp:Label ID="lblExisteArchivoIgualNombre" runat="server" Visible="false" />
<asp:Label ID="lblErrorCargueArchivos" runat="server" Visible="false" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:TextBox ID="txtRequerimiento" runat="server" ReadOnly="true" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="Medio" />
<asp:DropDownList ID="drpMedio" runat="server" AutoPostBack="true"><asp:ListItem Value="Papel">Papel</asp:ListItem><asp:ListItem Value="Magnetico">Magnético</asp:ListItem></asp:DropDownList>
<asp:Label ID="lblReferencia" runat="server" Text="<%$ Resources:Idioma, lblReferencia %>" />
<input type="file" id="MyFile" runat="server" visible="false" />
<asp:RequiredFieldValidator ID="rfvArchivo" runat="server" ControlToValidate="MyFile" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblArchivoObligatorio" runat="server" Text="Archivo obligatorio" />
<asp:TextBox ID="txtReferencia" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvtxtArchivo" runat="server" ControlToValidate="txtReferencia" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRefPapelObligatoria" runat="server" Text="Referencia en papel obligatoria" />
<asp:CustomValidator ID="cvreferencia" runat="server" ControlToValidate="txtReferencia" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Button ID="btnagregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" />
</asp:Content>
