<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EditarFactorRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdFactorRiesgo" runat="server" Visible="false" />
<asp:Label ID="lblidFactor" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreE" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Factor de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoAuditoria" runat="server" Text="<%$ Resources:Idioma, lblTipoAuditoria %>" />
<asp:TextBox ID="txtTipoAuditoria" runat="server" ReadOnly="true" />
<asp:Label ID="lblFactor" runat="server" Text="<%$ Resources:Idioma, lblFactor %>" />
<asp:TextBox ID="txtFactor" runat="server" MaxLength="100" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtFactor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:CustomValidator ID="cvDescripcionFactor" runat="server" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDescripcion" runat="server" Text="Maximo caracter descripcion" />
<asp:Label ID="lblDetalleFactor" runat="server" Text="Detalle factor" />
<asp:TextBox ID="txtDetalleFactor" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDetalleFactor" runat="server" ControlToValidate="txtDetalleFactor" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMaximoCaracterDetalle" runat="server" Text="Maximo caracter detalle" />
<asp:Label ID="lblPonderacion" runat="server" Text="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:TextBox ID="txtPonderacion" runat="server" />
<asp:RequiredFieldValidator ID="rfvPonderacion" runat="server" ControlToValidate="txtPonderacion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPonderacionObligatorio" runat="server" Text="Ponderacion obligatorio" />
<asp:RangeValidator ID="rangetxtponderacion" runat="server" ControlToValidate="txtPonderacion" ErrorMessage="*" Display="Dynamic" Type="Double" MinimumValue="0" MaximumValue="100" />
<asp:RegularExpressionValidator ID="rvNumerosDuracionEstimada" runat="server" ControlToValidate="txtPonderacion" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblTipoRespuesta" runat="server" Text="<%$ Resources:Idioma, lblTipoRespuesta %>" />
<asp:RadioButtonList ID="rbtnTipoRespuesta" runat="server">
<asp:ListItem Value="1" Text="Única respuesta" />
<asp:ListItem Value="2" Text="Varias respuestas" />
</asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoRespuesta" runat="server" ControlToValidate="rbtnTipoRespuesta" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionTipoRespuesta" runat="server" Text="<%$ Resources:Idioma, lblSeleccionTipoRespuesta %>" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:Content>
