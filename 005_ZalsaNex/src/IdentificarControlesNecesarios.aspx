<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.IdentificarControlesNecesarios" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEstudioAmenaza" runat="server" />
<asp:Label ID="lblEscenariosNoterminados" runat="server" Text="Escenarios noterminados" />
<asp:Label ID="lblEscenarioSeleccionado" runat="server" Text="Escenario seleccionado" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblIdentificarControlesNecesarios" runat="server" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblSeleccionAmenaza" runat="server" Text="Seleccion amenaza" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:DropDownList ID="drpEscenario" runat="server" AutoPostBack="true" />
<asp:Label ID="lblRelacionEstudioAmenazaControl" runat="server" Text="Relacion estudio amenaza control" />
<asp:Label ID="lblAmenaza" runat="server" Text="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:GridView ID="gvAmenaza" runat="server" AutoGenerateColumns="true" DataKeyNames="idAmenaza">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdControl" runat="server" /><asp:CheckBox ID="chkControl" runat="server" /><asp:Label ID="lblIdEstudioAmenazaControl" runat="server" /><asp:Label ID="lblIdAmenazaControl" runat="server" /><asp:Label ID="lblTerminado" runat="server" /><asp:Label ID="lblSiNo" runat="server" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleAmenaza" runat="server" />
<asp:CheckBox ID="chkNoTieneControl" runat="server" Text="No tiene control" AutoPostBack="true" />
<asp:Button ID="btnGuardarNohayControl" runat="server" Text="Guardar nohay control" />
<asp:Label ID="lblAmenazaSinControl" runat="server" Text="Amenaza sin control" />
<asp:Label ID="lblExitoNoHayControl" runat="server" Text="Exito no hay control" />
<asp:Label ID="lblControles" runat="server" Text="<%$ Resources:Idioma, lblControles %>" />
<asp:Label ID="lblCodigoNoValido" runat="server" Text="Codigo no valido" />
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscarControles" runat="server" Text="Buscar controles" />
<asp:Label ID="lblControl" runat="server" Text="<%$ Resources:Idioma, lblControl %>" />
<asp:GridView ID="gvListaControles" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:Label ID="lblIdControl" runat="server" /><asp:CheckBox ID="chkControl" runat="server" /><asp:Label ID="lblSeleccion" runat="server" /><asp:Label ID="lblIdEstudioAmenazaControl" runat="server" /><asp:Label ID="lblIdAmenazaControl" runat="server" /><asp:CheckBox ID="chkSeleccionarControl" runat="server" AutoPostBack="true" OnCheckedChanged="chkSeleccionarControl_CheckedChanged" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:TextBox ID="txtDetalleControl" runat="server" />
<asp:Button ID="btnMantenimientoControl" runat="server" Text="Mantenimiento control" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:DropDownList ID="drpReportes" runat="server" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Agregar to dos" />
</asp:Content>
