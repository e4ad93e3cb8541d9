<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarMotivosIncumplimientoE8" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:MultiView ID="mvMotivosIncumplimiento" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblListaMotivos" runat="server" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" Visible="false" />
<asp:Label ID="lblNoMotivo" runat="server" Visible="false" />
<asp:GridView ID="gvListaMotivosIncumplimiento" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idMotivo" HeaderText="Id" />
<asp:BoundField DataField="Descripcion" HeaderText="Motivo" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idMotivo") %>' CausesValidation="false" Text="Editar" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idMotivo") %>' CausesValidation="false" Text="Eliminar" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnAgregarMotivo" runat="server" Text="Agregar motivo" CausesValidation="false" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblEditaMotivos" runat="server" />
<uc1:UCErroresLogicaNegocio ID="UCErroresLogicaNegocio1" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblIdentificador" runat="server" Text="Id" />
<asp:TextBox ID="txtId" runat="server" ReadOnly="true" />
<asp:Label ID="lblDescripcion" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcion" runat="server" MaxLength="500" />
<asp:RequiredFieldValidator ID="rfvDescripcion" runat="server" ControlToValidate="txtDescripcion" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblNombreObligatorio" runat="server" Text="* Obligatorio" />
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:View>
</asp:MultiView>
</asp:Content>
