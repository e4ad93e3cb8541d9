<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CaracterizacionAplicacionB" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdAplicacion" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCaracterizacionAplicacion" runat="server" Text="Caracterización de la aplicación" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoSeleccionArea" runat="server" Visible="false" />
<asp:Label ID="lblNormatividad" runat="server" Text="Normatividad" />
<asp:Label ID="lblInterna" runat="server" Text="Interna" />
<asp:TextBox ID="txtInterna" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvInterna" runat="server" ControlToValidate="txtInterna" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblExterna" runat="server" Text="<%$ Resources:Idioma, lblExterna %>" />
<asp:TextBox ID="txtExterna" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvExterna" runat="server" ControlToValidate="txtExterna" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblIndicador" runat="server" Text="Indicador" />
<asp:TextBox ID="txtIndicador" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvIndicador" runat="server" ControlToValidate="txtIndicador" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDependenciaUsuaria" runat="server" />
<asp:Label ID="lblAsterisco0" runat="server" Visible="false" />
<asp:Label ID="lblNoArea" runat="server" Text="No hay áreas en la empresa" Visible="false" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdEstudioArea" runat="server" Text='<%# Eval("idEstudioArea") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Código" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
</Columns>
</asp:GridView>
<asp:Button ID="btnAreas" runat="server" Text="Áreas organizacionales" CausesValidation="false" />
<asp:LinkButton ID="lnkAnterior" runat="server" Text="<%$ Resources:Idioma, lblAnterior %>" CausesValidation="false" />
<asp:Label ID="lblAnterior" runat="server" Visible="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" Visible="false" CausesValidation="false" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:Content>
