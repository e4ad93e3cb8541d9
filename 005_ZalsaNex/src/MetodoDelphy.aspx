<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MetodoDelphy" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblNumParticipantes" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblMetodoDelphy" runat="server" Text="Método Delphi" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" />
<asp:Label ID="lblEliminaAmenaza" runat="server" Text="<%$ Resources:Idioma, lblEliminaAmenaza %>" Visible="false" />
<asp:Label ID="lblNumeroParticipantes" runat="server" Text="Número de participantes" />
<asp:TextBox ID="txtNumeroParticipantes" runat="server" MaxLength="3" />
<asp:RequiredFieldValidator ID="rfvNumeroParticipantes" runat="server" ControlToValidate="txtNumeroParticipantes" ErrorMessage="*" Display="Dynamic" />
<asp:CustomValidator ID="cvNumeroParticipantes" runat="server" ControlToValidate="txtNumeroParticipantes" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:GridView ID="gvRiesgos" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblContadorRiesgo" runat="server" /><asp:Label ID="lblIdEstudioCategoria" runat="server" Text='<%# Eval("idEstudioCategoria") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categoría de riesgo" />
<asp:BoundField DataField="textoImpactoCategoria" HeaderText="Impacto" />
</Columns>
</asp:GridView>
<asp:GridView ID="gvDelphy" runat="server" AutoGenerateColumns="true" ShowHeader="false" />
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="1">Rangos de evaluación</asp:ListItem>
<asp:ListItem Value="2">Resultados de la evaluación</asp:ListItem>
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnEvaluar" runat="server" Text="Evaluar" />
<asp:Button ID="btnCalcularDatos" runat="server" Text="Calcular datos" />
</asp:Content>
