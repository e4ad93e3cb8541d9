<%@ Application Language="C#" Inherits="ZalsaNex.Global_asax" %>
