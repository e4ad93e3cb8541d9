<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CaracterizacionProcesoB" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdTipoEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdProceso" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblCaracterizacionProceso" runat="server" Text="Caracterización del proceso" Visible="false" />
<asp:Label ID="lblCaracterizacionTI" runat="server" Text="Caracterización TI" Visible="false" />
<asp:Label ID="lblCaracterizacionIT" runat="server" Text="Caracterización IT" Visible="false" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Label ID="lblNoSeleccionArea" runat="server" Visible="false" />
<asp:Label ID="lblRequisitosEstudio" runat="server" Text="Requisitos" />
<asp:Label ID="lblRequisitoCliente" runat="server" Text="Requisitos del cliente" />
<asp:TextBox ID="txtRequisitoCliente" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvRequisitoCliente" runat="server" ControlToValidate="txtRequisitoCliente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRequisitoLegal" runat="server" Text="Requisitos legales" />
<asp:TextBox ID="txtRequisitoLegal" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvRequisitoLegal" runat="server" ControlToValidate="txtRequisitoLegal" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRequisitoEmpresa" runat="server" Text="Requisitos de la empresa" />
<asp:TextBox ID="txtRequisitoEmpresa" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvRequisitoEmpresa" runat="server" ControlToValidate="txtRequisitoEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblIndicador" runat="server" Text="Indicador" />
<asp:TextBox ID="txtIndicador" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvIndicador" runat="server" ControlToValidate="txtIndicador" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRecurso" runat="server" Text="Recursos" />
<asp:TextBox ID="txtRecurso" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvRecurso" runat="server" ControlToValidate="txtRecurso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblMetodoS" runat="server" Text="Método de seguimiento" />
<asp:TextBox ID="txtMetodoS" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvMetodoS" runat="server" ControlToValidate="txtMetodoS" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProcesoS" runat="server" Text="Procesos de apoyo" />
<asp:TextBox ID="txtProcesoS" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvProcesoS" runat="server" ControlToValidate="txtProcesoS" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDocumentacion" runat="server" Text="Documentación" />
<asp:TextBox ID="txtDocumentacion" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:CustomValidator ID="cvDocumentacion" runat="server" ControlToValidate="txtDocumentacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDependenciaUsuaria" runat="server" Text="Dependencias usuarias" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoArea" runat="server" Text="No hay áreas en la empresa" Visible="false" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdEstudioArea" runat="server" Text='<%# Eval("idEstudioArea") %>' Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="idArea" HeaderText="Código" />
<asp:BoundField DataField="nombreArea" HeaderText="Área" />
</Columns>
</asp:GridView>
<asp:Button ID="btnArea" runat="server" Text="Áreas organizacionales" CausesValidation="false" />
<asp:LinkButton ID="lnkAnterior" runat="server" Text="<%$ Resources:Idioma, lblAnterior %>" CausesValidation="false" />
<asp:Label ID="lblAnterior" runat="server" Visible="false" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" CausesValidation="false" />
</asp:Content>
