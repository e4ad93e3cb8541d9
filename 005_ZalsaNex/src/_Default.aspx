<%@ Page Language="C#" AutoEventWireup="false" Inherits="ZalsaNex._Default" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>ZalsaNex</title></head>
<body>
<form id="form2" runat="server">
<asp:Button ID="Button1" runat="server" Text="Button" />
<asp:Menu ID="Menu1" runat="server" Orientation="Horizontal" />
<asp:Label ID="Label1" runat="server" Text="Label" />
</form>
</body>
</html>
