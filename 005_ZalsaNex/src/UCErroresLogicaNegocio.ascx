<%@ Control Language="C#" AutoEventWireup="false" Inherits="ZalsaNex.UCErroresLogicaNegocio" %>
<asp:BulletedList ID="blErrores" runat="server" CssClass="Error" BulletStyle="Disc" DisplayMode="Text" />
