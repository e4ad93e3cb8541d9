<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.audCaracterizacionProcesoB" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdTipoEstudio" runat="server" />
<asp:Label ID="lblIdProceso" runat="server" />
<asp:Label ID="lblRuta" runat="server" Text="Ruta" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPaso" runat="server" Text="<%$ Resources:Idioma, lblPaso %>" />
<asp:Label ID="lblCaracterizacionProceso" runat="server" Text="Caracterizacion proceso" />
<asp:Label ID="lblCaracterizacionTI" runat="server" Text="Caracterizacion TI" />
<asp:Label ID="lblCaracterizacionIT" runat="server" Text="Caracterizacion IT" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblRequisitosEstudio" runat="server" Text="Requisitos estudio" />
<asp:Label ID="lblRequisitoCliente" runat="server" Text="Requisito cliente" />
<asp:Label ID="lblRequisitoLegal" runat="server" Text="Requisito legal" />
<asp:TextBox ID="txtRequisitoCliente" runat="server" />
<asp:CustomValidator ID="cvRequisitoCliente" runat="server" ControlToValidate="txtRequisitoCliente" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtRequisitoLegal" runat="server" />
<asp:CustomValidator ID="cvRequisitoLegal" runat="server" ControlToValidate="txtRequisitoLegal" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRequisitoEmpresa" runat="server" Text="Requisito empresa" />
<asp:Label ID="lblIndicador" runat="server" Text="Indicador" />
<asp:TextBox ID="txtRequisitoEmpresa" runat="server" />
<asp:CustomValidator ID="cvRequisitoEmpresa" runat="server" ControlToValidate="txtRequisitoEmpresa" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtIndicador" runat="server" />
<asp:CustomValidator ID="cvIndicador" runat="server" ControlToValidate="txtIndicador" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblRecurso" runat="server" Text="Recurso" />
<asp:Label ID="lblMetodoS" runat="server" Text="Metodo s" />
<asp:TextBox ID="txtRecurso" runat="server" />
<asp:CustomValidator ID="cvRecurso" runat="server" ControlToValidate="txtRecurso" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtMetodoS" runat="server" />
<asp:CustomValidator ID="cvMetodoS" runat="server" ControlToValidate="txtMetodoS" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblProcesoS" runat="server" Text="Proceso s" />
<asp:Label ID="lblDocumentacion" runat="server" Text="Documentacion" />
<asp:TextBox ID="txtProcesoS" runat="server" />
<asp:CustomValidator ID="cvProcesoS" runat="server" ControlToValidate="txtProcesoS" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:TextBox ID="txtDocumentacion" runat="server" />
<asp:CustomValidator ID="cvDocumentacion" runat="server" ControlToValidate="txtDocumentacion" ValidateEmptyText="true" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDependenciaUsuaria" runat="server" Text="Dependencia usuaria" />
<asp:Label ID="lblAsterisco" runat="server" Text="<%$ Resources:Idioma, lblAsterisco %>" />
<asp:Label ID="lblNoArea" runat="server" Text="No area" />
<asp:GridView ID="gvListaArea" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkArea" runat="server" /><asp:Label ID="lblIdEstudioArea" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnArea" runat="server" Text="Area" />
<asp:LinkButton ID="lnkAnterior" runat="server" Text="Anterior" />
<asp:Label ID="lblAnterior" runat="server" Text="<%$ Resources:Idioma, lblAnterior %>" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnModificar" runat="server" Text="Modificar" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
<asp:Button ID="btnVolver" runat="server" Text="<%$ Resources:Idioma, btnVolver %>" />
</asp:Content>
