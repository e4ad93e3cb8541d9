<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DuracionEstimadaAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblEditarObjControl" runat="server" Text="Editar obj control" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblFechaInicial" runat="server" Text="Fecha inicial" />
<asp:TextBox ID="txtFechaInicial" runat="server" />
<asp:Button ID="btnCalendarioinicial" runat="server" Text="Calendarioinicial" />
<asp:Calendar ID="Calendarinicial" runat="server" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaInicial" runat="server" ControlToValidate="txtFechaInicial" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:Label ID="lblFechaFinal" runat="server" Text="Fecha final" />
<asp:TextBox ID="txtFechaFinal" runat="server" />
<asp:Button ID="btnCalendariofinal" runat="server" Text="Calendariofinal" />
<asp:Calendar ID="Calendarfinal" runat="server" />
<asp:CompareValidator ID="cvtxtFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFechaFinal" runat="server" ControlToValidate="txtFechaFinal" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblobligafechafinal" runat="server" Text="Obligafechafinal" />
<asp:Label ID="lblHorasDuracion" runat="server" Text="Horas duracion" />
<asp:TextBox ID="txtHoras" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvHoraslab" runat="server" ControlToValidate="txtHoras" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="Txt horas lab" />
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
</asp:Content>
