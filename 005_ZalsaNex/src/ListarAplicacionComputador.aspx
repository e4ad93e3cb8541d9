<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAplicacionComputador" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdAplicacionComputador" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblRelacionAmenazasRiesgos" runat="server" Text="Aplicaciones de computador" />
<asp:MultiView ID="mvAplicacionComputador" runat="server" ActiveViewIndex="0">
<asp:View ID="vwConsulta" runat="server">
<asp:Label ID="lblCodigoNoValido" runat="server" Visible="false" />
<asp:Label ID="lblNoAplicacion" runat="server" Visible="false" />
<asp:GridView ID="gvListaAplicacionComputador" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="idAplicacionComputador" HeaderText="Id" />
<asp:BoundField DataField="nombreAplicativo" HeaderText="Aplicativo" />
<asp:BoundField DataField="objetivoAplicacion" HeaderText="<%$ Resources:Idioma, lblObjetivoAplicacion %>" />
<asp:BoundField DataField="tipoProcesamiento" HeaderText="<%$ Resources:Idioma, lblTipoProcesamiento %>" />
<asp:BoundField DataField="datosAplicativo" HeaderText="<%$ Resources:Idioma, lblDatosAplicativo %>" />
<asp:TemplateField><ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idAplicacionComputador") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idAplicacionComputador") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblBuscar" runat="server" Text="<%$ Resources:Idioma, lblBuscar %>" />
<asp:RadioButtonList ID="rblCriterio" runat="server"><asp:ListItem Value="codigo">Código</asp:ListItem><asp:ListItem Value="nombre">Nombre</asp:ListItem></asp:RadioButtonList>
<asp:RequiredFieldValidator ID="rfvTipoBusqueda" runat="server" ControlToValidate="rblCriterio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblSeleccionCriterio" runat="server" Text="<%$ Resources:Idioma, lblSeleccionCriterio %>" />
<asp:TextBox ID="txtCriterio" runat="server" />
<asp:Button ID="btnBuscar" runat="server" Text="<%$ Resources:Idioma, btnBuscar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
<asp:Button ID="btnAgregarPunto" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
</asp:View>
<asp:View ID="vwEdicion" runat="server">
<asp:Label ID="lblNombreAplicativo" runat="server" Text="Nombre del aplicativo" />
<asp:TextBox ID="txtNombreAplicativo" runat="server" MaxLength="100" />
<asp:Label ID="lblObjetivoAplicacion" runat="server" Text="<%$ Resources:Idioma, lblObjetivoAplicacion %>" />
<asp:TextBox ID="txtObjetivoAplicacion" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:Label ID="lblDatosAplicativo" runat="server" Text="<%$ Resources:Idioma, lblDatosAplicativo %>" />
<asp:TextBox ID="txtDatosAplicativo" runat="server" MaxLength="500" TextMode="MultiLine" />
<asp:Label ID="lblTipoProcesamiento" runat="server" Text="<%$ Resources:Idioma, lblTipoProcesamiento %>" />
<asp:DropDownList ID="drpTipoProcesamiento" runat="server"><asp:ListItem Value="L">Línea</asp:ListItem><asp:ListItem Value="T">Lote</asp:ListItem><asp:ListItem Value="A">Ambos</asp:ListItem></asp:DropDownList>
<asp:Button ID="btnAceptar" runat="server" Text="<%$ Resources:Idioma, btnAceptar %>" />
<asp:Button ID="btnAgregar" runat="server" Text="<%$ Resources:Idioma, btnAgregar %>" CausesValidation="false" />
<asp:Button ID="btnDeshacer" runat="server" Text="Volver a la lista" CausesValidation="false" />
</asp:View>
</asp:MultiView>
</asp:Content>
