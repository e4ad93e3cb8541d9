<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarFactoresRiesgo" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Text="Mensaje borrado" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Factores de riesgo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:Label ID="lblNoElimina" runat="server" Visible="false" />
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoFactor" runat="server" Visible="false" />
<asp:GridView ID="gvListaFactores" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:TemplateField HeaderText="Código"><ItemTemplate><asp:Label ID="lblidFactorRiesgo" runat="server" Text='<%# Eval("idFactorRiesgo") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionFactor" HeaderText="<%$ Resources:Idioma, lblFactor %>" />
<asp:BoundField DataField="ponderacionFactor" HeaderText="<%$ Resources:Idioma, lblPonderacion %>" />
<asp:TemplateField HeaderText="Con respuestas"><ItemTemplate><asp:Label ID="lblSi" runat="server" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idFactorRiesgo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkRespuestas" runat="server" CommandName="VER RESPUESTA" CommandArgument='<%# Eval("idFactorRiesgo") %>' CausesValidation="false" Text="Respuestas" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idFactorRiesgo") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">codigo</asp:ListItem><asp:ListItem Value="descripcion">descripcion</asp:ListItem></asp:RadioButtonList>
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="txtCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:DropDownList ID="drpReportes" runat="server">
<asp:ListItem Value="2" Text="Factores de riesgo" />
<asp:ListItem Value="3" Text="Respuestas por factor" />
</asp:DropDownList>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
