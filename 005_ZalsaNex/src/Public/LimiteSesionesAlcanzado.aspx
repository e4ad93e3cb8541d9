<%@ Page Language="C#" AutoEventWireup="false" Inherits="ZalsaNex.LimiteSesionesAlcanzado" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>ZalsaNex</title></head>
<body>
<form id="form2" runat="server">
<asp:Image ID="imgLogo" runat="server" ImageUrl="~/Imagenes/blanco.gif" />
<asp:Label ID="lbZalsanex" runat="server" Text="Zalsanex" />
<asp:Label ID="lblSubTitulo" runat="server" Text="<%$ Resources:Idioma, lblSubTitulo %>" />
<asp:LinkButton ID="lbLogOut" runat="server" Text="Log out" />
<asp:Label ID="Label2" runat="server" Text="Label" />
<asp:Label ID="lblHora" runat="server" Text="Hora" />
<asp:Label ID="lblNoPermisos" runat="server" Text="No permisos" />
</form>
</body>
</html>
