<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DuracionEstimadaAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblEditarObjControl" runat="server" Text="Duración estimada de la auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:TextBox ID="txtFechaInicial" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarinicial" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label1" runat="server" Text="dd/mm/aaaa" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechaFinal" runat="server" MaxLength="10" />
<asp:Button ID="btnCalendariofinal" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="Calendarfinal" runat="server" Visible="false" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechafinal" runat="server" Text="dd/mm/aaaa" />
<asp:Label ID="lblHorasDuracion" runat="server" Text="Horas de duración" />
<asp:TextBox ID="txtHoras" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvHoraslab" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="Horas laborales" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
</asp:Content>
