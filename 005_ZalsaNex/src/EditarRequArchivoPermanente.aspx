<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarRequArchivoPermanente" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Requerimiento del archivo permanente" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:TextBox ID="txtTipoAuditoria" runat="server" ReadOnly="true" />
<asp:Label ID="lblRequerimiento" runat="server" Text="<%$ Resources:Idioma, lblRequerimiento %>" />
<asp:TextBox ID="txtReqArchivoPermanente" runat="server" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtReqArchivoPermanente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Requerimiento obligatorio" />
<asp:CustomValidator ID="cvDescripcionFactor" runat="server" ControlToValidate="txtReqArchivoPermanente" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDescripcion" runat="server" Text="Máximo 100 caracteres" />
<asp:Label ID="lblDetalleFactor" runat="server" Text="<%$ Resources:Idioma, lblDetalle %>" />
<asp:TextBox ID="txtDetalleReqArchivoPermanente" runat="server" TextMode="MultiLine" MaxLength="500" />
<asp:CustomValidator ID="cvDetalleFactor" runat="server" ControlToValidate="txtDetalleReqArchivoPermanente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Máximo 500 caracteres" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAdicionarOtro" runat="server" Text="<%$ Resources:Idioma, btnAdicionarOtro %>" CausesValidation="false" Visible="false" />
</asp:Content>
