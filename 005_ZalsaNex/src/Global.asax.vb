Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocioImpl
Imports System.Web.HttpContext
Imports Com.Alvozo.Comunes

Public Class Global_asax
    Inherits System.Web.HttpApplication
    ''' <summary>
    ''' Application-wide table of licensed sessions shared by all requests; Login.LimiteLicencias
    ''' adds one row per session and Session_End removes it by session id.
    ''' </summary>
    Public Shared rsUsuario As New DataSet
    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' The schema is rebuilt on each start; column names and types must match the fields
        ' LimiteLicencias writes.
        rsUsuario.Tables.Clear()
        rsUsuario.Tables.Add()
        Dim colPK As New DataColumn
        colPK.ColumnName = "id"
        colPK.DataType = System.Type.GetType("System.String")
        rsUsuario.Tables(0).Columns.Add(colPK)
        rsUsuario.Tables(0).Columns.Add("dir_ip", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("ip", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("usuario", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("inicio", Type.GetType("System.DateTime"))
        rsUsuario.Tables(0).Columns.Add("Activo", Type.GetType("System.Boolean"))
        rsUsuario.Tables(0).Columns.Add("ApellidoUsuario", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("IdEmpresa", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("IdPerfil", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("IdUsuario", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("Direccion", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("Registro", Type.GetType("System.String"))
        rsUsuario.Tables(0).Columns.Add("NombreUsuario", Type.GetType("System.String"))

        Dim rootPath As String = Server.MapPath("~")
        ' Table structures are loaded from the site root, and the state machine is loaded once,
        ' before any request is served.
        Core.CargaMasiva.CargadorMasivo.CargarEstrucuturasTablas(rootPath)
        Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.CargarMaquinaDeEstados()

        Dim listaSesionesLicencia As ListaSesiones = ListaSesiones.getInstance

        ' In licensing mode, Licenciar runs at startup as well as at each login that passes the
        ' limit.
        If listaSesionesLicencia.ObtenerModoLicencia() = ListaSesiones.ModoLicencia.ModoLicenciamiento Then
            ManejadorLlave.Licenciar()
        End If

    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)

        'Cada vez que se inicie sesion se verificara si hay que mandar recordatorios.
        Dim gestorAlertas As GestorEnvioDeAlertas.GestorEnvioAlertas = GestorEnvioDeAlertas.GestorEnvioAlertas.getInstance
        Dim ayerFechaString = WebCambios.ObtenerFechaComoCadenaSinHora(Date.Today)
        ' Reminder sending is triggered on every new session, using today's date at midnight.
        Dim hoy As Date = New Date(Year(Today), Month(Today), Day(Today))
        gestorAlertas.envioRecordatorios(hoy)
    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        SysLogger.LogException(Context.Error)
    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer = 0
        ' Locked because several sessions can end at once. Delete only marks rows, so indexes stay
        ' valid in the loop, and AcceptChanges then removes the marked rows.
        SyncLock rsUsuario
            For i = 0 To rsUsuario.Tables(0).Rows.Count - 1
                If rsUsuario.Tables(0).Rows(i).Item("id") = Session.SessionID Then
                    rsUsuario.Tables(0).Rows(i).Delete()
                End If
            Next
            rsUsuario.Tables(0).AcceptChanges()
        End SyncLock
        Dim sesionActual As Sesion = DirectCast(Session.Item(WebCambios.DATOS_SESION), Sesion)
        If Not IsNothing(sesionActual) Then
            ' A Sesion is removed from ListaSesiones here only when its Logout flag is false.
            If Not sesionActual.Logout Then
                ListaSesiones.getInstance().DesregistrarSesion(sesionActual)
            End If
        End If
    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Session_End is called again only when a current context with a session exists.
        rsUsuario.Tables(0).Clear()
        If Not IsNothing(Context) AndAlso Not IsNothing(Context.Session) Then
            Session_End(sender, e)
        End If
    End Sub

End Class
