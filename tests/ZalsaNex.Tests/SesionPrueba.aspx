<%@ Page Language="C#" %>
<%-- The tests' own page, put into the site only while the tests run (SitioPrueba) and removed after:
     starts a session as Login.aspx does once the licence check has passed (the Sesion in
     WebCambios.DATOS_SESION, the forms cookie) and goes where the login goes. Usage: SesionPrueba.aspx?u=admin --%>
<script runat="server">
protected void Page_Load(object s, EventArgs e) {
    string login = Request.QueryString["u"] ?? "admin";
    var sesion = new ZalsaNex.Sesion(login, Request.UserHostAddress);
    Session.Add(ZalsaNex.WebCambios.DATOS_SESION, sesion);
    System.Web.Security.FormsAuthentication.SetAuthCookie(login, false);
    Response.Redirect("Configuracion/ListarEmpresas.aspx?idUsuario=" + sesion.IdUsuario);
}
</script>
