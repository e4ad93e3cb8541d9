<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CargarDatos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblAtencion" runat="server" Text="Atencion" />
<asp:Label ID="lblTituloExcel" runat="server" Text="Titulo excel" />
<asp:Label ID="lblMensajeAtencionExcel" runat="server" Text="Mensaje atencion excel" />
<asp:Label ID="lblTituloXML" runat="server" Text="Titulo XML" />
<asp:Label ID="lblMensajeAtencionXML" runat="server" Text="Mensaje atencion XML" />
<asp:Label ID="lblNombreTabla" runat="server" Text="Nombre tabla" />
<asp:DropDownList ID="drpTabla" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCamposTabla" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Label ID="lblTipoArchivo" runat="server" Text="Tipo archivo" />
<asp:RadioButton ID="rdoExcel" runat="server" Text="Rdo excel" AutoPostBack="true" />
<asp:RadioButton ID="rdoXML" runat="server" Text="Rdo XML" AutoPostBack="true" />
<asp:Label ID="lblArchivoImportar" runat="server" Text="Archivo importar" />
<asp:FileUpload ID="fuArchivo" runat="server" />
<asp:Label ID="lblNombreHoja" runat="server" Text="Nombre hoja" />
<asp:TextBox ID="txtNombreHoja" runat="server" />
<asp:Button ID="btnCargar" runat="server" Text="Cargar" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
<asp:Label ID="lblVolver" runat="server" Text="Volver" />
</asp:Content>
