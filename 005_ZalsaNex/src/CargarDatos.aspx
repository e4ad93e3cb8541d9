<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CargarDatos" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblAtencion" runat="server" Text="Atención" />
<asp:Label ID="lblTituloExcel" runat="server" Text="Archivo Excel" />
<asp:Label ID="lblMensajeAtencionExcel" runat="server" Text="La primera fila de la hoja lleva los nombres de los campos." />
<asp:Label ID="lblTituloXML" runat="server" Text="Archivo XML" />
<asp:Label ID="lblMensajeAtencionXML" runat="server" Text="Cada registro es un elemento con un elemento hijo por campo." />
<asp:Label ID="lblNombreTabla" runat="server" Text="Tabla" />
<asp:DropDownList ID="drpTabla" runat="server" AutoPostBack="true" />
<asp:GridView ID="gvCamposTabla" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" Visible="false" />
<asp:Label ID="lblTipoArchivo" runat="server" Text="Tipo de archivo" />
<asp:RadioButton ID="rdoExcel" runat="server" Text="Excel" GroupName="TipoArchivo" AutoPostBack="true" />
<asp:RadioButton ID="rdoXML" runat="server" Text="XML" GroupName="TipoArchivo" AutoPostBack="true" />
<asp:Label ID="lblArchivoImportar" runat="server" Text="Archivo a importar" />
<asp:FileUpload ID="fuArchivo" runat="server" />
<asp:Label ID="lblNombreHoja" runat="server" Text="Nombre de la hoja" />
<asp:TextBox ID="txtNombreHoja" runat="server" />
<asp:Button ID="btnCargar" runat="server" Text="Cargar" />
<asp:Button ID="btnCancelar" runat="server" Text="<%$ Resources:Idioma, btnCancelar %>" />
<asp:Label ID="lblVolver" runat="server" Visible="false" />
</asp:Content>
