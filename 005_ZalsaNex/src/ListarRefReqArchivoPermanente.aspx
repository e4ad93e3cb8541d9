<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarRefReqArchivoPermanente" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdRequerimiento" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Referencias de papeles de trabajo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:GridView ID="gvRequerimientosArchivoPermanente" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idRequerimiento" HeaderText="Código" />
<asp:BoundField DataField="descripcion" HeaderText="Requerimiento" />
<asp:BoundField DataField="medio" HeaderText="Medio" />
<asp:TemplateField HeaderText="Referencias"><ItemTemplate><asp:DropDownList ID="drpReferencia" runat="server" Visible="false" /></ItemTemplate></asp:TemplateField>
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkAgregar" runat="server" CommandName="AGREGAR" CommandArgument='<%# Eval("idRequerimiento") %>' Text="Agregar referencia" />
<asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idRequerimiento") %>' Text="Ver referencias" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblNoReferencias" runat="server" Visible="false" />
<asp:Label ID="lblRequerimiento" runat="server" Visible="false" />
<asp:GridView ID="gvReferencias" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="referencia" HeaderText="Referencia" />
<asp:BoundField DataField="medio" HeaderText="Medio" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idReferencia") %>' Text="Ver" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idReferencia") %>' Text="<%$ Resources:Idioma, lblEliminar %>" />
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="MODIFICAR" CommandArgument='<%# Eval("idReferencia") %>' Text="<%$ Resources:Idioma, lblEditar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnAgregarToDos" runat="server" Text="Notas del auditor" />
</asp:Content>
