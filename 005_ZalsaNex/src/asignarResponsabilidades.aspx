<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.asignarResponsabilidades" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:MultiView ID="mvAsignaResponsabilidades" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblAsignaResponsabilidades" runat="server" Text="Asigna responsabilidades" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" />
<asp:Label ID="lblSubtitulo" runat="server" Text="Subtitulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblError" runat="server" Text="Error" />
<asp:Label ID="lblNosumaPorcentaje" runat="server" Text="Nosuma porcentaje" />
<asp:GridView ID="gvListaAsignaResponsabilidades" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="ChkSeleccionaUsuario" runat="server" /><asp:Label ID="lblIdUsuarios" runat="server" /><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" Text="Editar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardarResponsables" runat="server" Text="Guardar responsables" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblDeficionTipoImpacto" runat="server" Text="Deficion tipo impacto" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblIdentificador" runat="server" />
<asp:TextBox ID="txtId" runat="server" />
<asp:Label ID="lblauditor" runat="server" Text="Auditor" />
<asp:TextBox ID="txtAuditor" runat="server" />
<asp:Label ID="lblTipo" runat="server" Text="<%$ Resources:Idioma, lblTipo %>" />
<asp:TextBox ID="txtResponsabilidad" runat="server" />
<asp:Label ID="lblPorcentaje" runat="server" Text="Porcentaje" />
<asp:TextBox ID="txtPorcentaje" runat="server" />
<asp:RangeValidator ID="rvTxtPorcentaje" runat="server" ControlToValidate="txtPorcentaje" ErrorMessage="*" Display="Dynamic" Type="Double" MinimumValue="0" MaximumValue="100" />
<asp:RequiredFieldValidator ID="rfvtxtProcentaje" runat="server" ControlToValidate="txtPorcentaje" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPorcentajeResponsabilidadObligatorio" runat="server" Text="Porcentaje responsabilidad obligatorio" />
<asp:Label ID="lblcostoHora" runat="server" Text="Costo hora" />
<asp:TextBox ID="txtCostoHora" runat="server" />
<asp:RequiredFieldValidator ID="rfvtxtCostoHora" runat="server" ControlToValidate="txtCostoHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCostoHoraObligatorio" runat="server" Text="Costo hora obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
