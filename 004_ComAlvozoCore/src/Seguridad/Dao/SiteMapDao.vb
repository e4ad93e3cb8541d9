' Reads and writes the data behind the site menu and security: pages, user lookup, per-study menu
' trees and their states. Each method gets an IDataBase from LocalizadorAccesoDatos on every call.
' It then builds SQL text or names a stored procedure, binds values as CmdParameter entries, and
' either returns a DataSet or runs an update. Menu ids are strings whose length encodes depth, two
' characters per level. ObtenerMenu and the planning variants use this to select rows by prefix
' and to derive a nivel column. The one shared instance keeps no data between calls, so the
' methods need no call order.
Imports Com.Alvozo.AccesoDatos
Namespace Seguridad.Dao
''' <summary>
''' Clase de Acceso a datos del Menu
''' </summary>
''' <remarks>
''' Fecha Creación: 08-MAR-2010
''' </remarks>
Public Class SiteMapDao
    ''' <summary>
    ''' Holds the single instance handed out by ObtenerInstancia; it is created on the first call.
    ''' </summary>
    Private Shared _instance As SiteMapDao
    ''' <summary>
    ''' Builds the instance only while the field is still Nothing, so every later call returns the
    ''' same object.
    ''' </summary>
    Public Shared Function ObtenerInstancia() As SiteMapDao
        If IsNothing(_instance) Then
            _instance = New SiteMapDao()
        End If
        Return _instance
    End Function

    Public Function ObtenerPaginas() As System.Data.DataSet
        ' The database service is looked up again on each call rather than kept in a field of the
        ' instance.
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Returns every column and row of Pagina, with no filter.
        Dim sql As String = "SELECT * FROM Pagina"
        Dim ds As New DataSet
        ' ExecuteQuery fills the DataSet passed in, and the method returns that same object.
        db.ExecuteQuery(ds, sql, CommandType.Text)
        Return ds
    End Function
    ''' <summary>
    ''' Obtiene las páginas asociados a un usuario en un estudio
    ''' </summary>
    ''' <param name="idUsuario">El idUsuario del usuario a consultar</param>
    ''' <param name="idEmpresa">El idEmpresa del estudio</param>
    ''' <returns>Un DataSet con los datos de las páginas</returns>
    ''' <remarks>La aplicación considera que un usuario puede tener más de un perfil, por tal motivo esta rutina busca todas sus perfiles</remarks>
    Public Function ObtenerPaginasUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer) As System.Data.DataSet
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Joins the user to their study assignments and then to the pages each assigned profile
        ' may open. A user with several profiles in the same empresa gets one row per profile and
        ' page, so the same idPagina can appear more than once.
        Dim sql As String = "SELECT PaginaPerfil.idPagina, UsuarioEstudio.idEmpresa FROM Usuario " & _
            "INNER JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario " & _
            "INNER JOIN PaginaPerfil ON PaginaPerfil.idPerfil = UsuarioEstudio.idPerfil " & _
            "WHERE Usuario.idUsuario = @idUsuario AND UsuarioEstudio.idEmpresa = @idEmpresa "

        'Parametros de la consulta
        Dim parameters(1) As CmdParameter
        ' These names must match the @ placeholders in the SQL text, and the values are bound, not
        ' joined into the query.
        parameters(0) = New CmdParameter("@idUsuario", idUsuario)
        parameters(1) = New CmdParameter("@idEmpresa", idEmpresa)

        Dim ds As New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Obtiene los datos asociados a un usuario por su username
    ''' </summary>
    ''' <param name="login">El nombre de usuario a buscar</param>
    ''' <returns>Un DataSet con los datos del usuario</returns>
    ''' <remarks>Tablas usadas como filtro ( Usuario ). Tablas obtenidas ( Usuario ) </remarks>
    Public Function ObtenerDatosUsuario(ByVal login As String) As System.Data.DataSet
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The LEFT JOINs keep the user row even when there is no UsuarioEstudio assignment;
        ' idEmpresa and idPerfil then come back as DBNull. A user with several assignments returns
        ' one row per assignment.
        Dim sql As String = "SELECT Usuario.idUsuario, Usuario.login, Usuario.password, Usuario.nombreUsuario, " & _
             "Usuario.apellidoUsuario, Empresa.idEmpresa, Perfil.idPerfil, Usuario.email, " & _
             "Usuario.activo, Usuario.debeCambiarPassword, Usuario.fechaUltimoLogin, Usuario.fechaUltimoCambioPassword, " & _
             "Usuario.idArea, Usuario.idOficina, Usuario.vencimientoPassword " & _
             "FROM Usuario LEFT JOIN UsuarioEstudio on Usuario.idUsuario = UsuarioEstudio.idUsuario LEFT JOIN Empresa " & _
             "ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa LEFT JOIN " & _
             "Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil " & _
             "WHERE Usuario.login = @login "
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@login", login)
        Dim ds As New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function
    ''' <summary>
    ''' Actualiza la fecha del último login de un usuario
    ''' </summary>
    ''' <param name="idUsuario">El idUsuario del usuario</param>
    Public Sub ActualizarFechaUltimoLogin(ByVal idUsuario As Integer)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' The single UPDATE runs inside an explicit transaction, so a failure is rolled back
            ' before the exception goes back to the caller.
            db.BeginTran()
            ' GETDATE() takes the time from the database server's clock, not from the application
            ' machine.
            Dim sql As String = "UPDATE Usuario SET fechaUltimoLogin = GETDATE()  WHERE idUsuario = @idUsuario"
            Dim prms(0) As CmdParameter
            prms(0) = New CmdParameter("@idUsuario", idUsuario)
            db.ExecuteCommand(sql, System.Data.CommandType.Text, prms)

            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            ' Close runs on both paths, after the commit or after the rollback.
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Devuelve el menú con las opciones de navegación y sus estados
    ''' </summary>
    ''' <param name="Inicio">Nombre Inicial del mapa del sitio</param>
    ''' <param name="nivel">Nivel de Busqueda</param>
    ''' <param name="idEstudio">Identificador del Estudio</param>
    ''' <param name="idEmpresa">Identificador de la Auditora</param>
    ''' <param name="idUsuario">Identificador del Usuario asignado al Estudio</param>
    ''' <returns>DataSet con las opciones y estados</returns>
    Public Function ObtenerMenu(ByVal Inicio As String, ByVal nivel As Integer, ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal idUsuario As Integer) As System.Data.DataSet
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Depth below Inicio is counted in two-character segments: nivel = (Len(idMenu) -
        ' Len(Inicio)) / 2 - 1. With Inicio "04", the id "0401" gives 0, "040102" gives 1 and
        ' "04010203" gives 2. Kept rows start with Inicio, are longer than it, and have a nivel no
        ' greater than @nivel. With no MenuEstados row, estado falls back to 'A' and Activo to 1.
        ' Only options whose page is granted to one of the user's profiles in the empresa are
        ' returned, sorted by idMenu.
        Dim sql As String = "SELECT Menu.idMenu, Menu.descripcion, Menu.enlace, Menu.opcional, MenuEstados.idEstudio, " & _
                            "IsNull(MenuEstados.Estado, 'A') AS estado, " & _
                            "IsNull(MenuEstados.activo, 1) AS Activo, " & _
                            "CASE WHEN Len(Menu.idMenu) = " & Inicio.Length + 2 & " THEN 0 " & _
                            "ELSE ((Len(Menu.idMenu) / 2) - (" & Inicio.Length / 2 & ")) - 1 END AS nivel " & _
                            "FROM Menu LEFT JOIN " & _
                            "MenuEstados ON Menu.idMenu = MenuEstados.idMenu  AND MenuEstados.idEmpresa = @idEmpresa" & _
                            " AND MenuEstados.idEstudio = IsNull(@idEstudio, 0) " & _
                            " WHERE Menu.IdMenu LIKE @inicio + '%'" & _
                            " AND Len(Menu.idMenu) > Len(@inicio) " & _
                            "AND CASE WHEN Len(Menu.idMenu) = " & Inicio.Length + 2 & " THEN 0 " & _
                            "ELSE ((Len(Menu.idMenu) / 2) - " & Inicio.Length / 2 & ") -1 END <= @nivel" & _
                            " AND (Menu.idMenu IN ( SELECT Pagina.idMenu FROM Pagina INNER JOIN PaginaPerfil ON Pagina.idPagina = PaginaPerfil.idPagina" & _
                            " INNER JOIN Perfil ON PaginaPerfil.idPerfil = Perfil.idPerfil" & _
                            " INNER JOIN UsuarioEstudio ON UsuarioEstudio.idPerfil = Perfil.idPerfil" & _
                            " WHERE UsuarioEstudio.idUsuario = @idUsuario" & _
                            " AND UsuarioEstudio.idEmpresa = @idEmpresa )) ORDER BY Menu.idMenu "

        Dim ds As New DataSet
        Dim parameters(4) As CmdParameter
        parameters(0) = New CmdParameter("@idUsuario", idUsuario)
        parameters(1) = New CmdParameter("@idEmpresa", idEmpresa)
        ' A zero idEstudio is sent as DBNull, which IsNull(@idEstudio, 0) in the SQL turns back
        ' into 0, so the join matches MenuEstados rows stored with idEstudio 0.
        If idEstudio = 0 Then
            parameters(2) = New CmdParameter("@IdEstudio", System.DBNull.Value)
        Else
            parameters(2) = New CmdParameter("@idEstudio", idEstudio)
        End If
        parameters(3) = New CmdParameter("@inicio", Inicio)
        parameters(4) = New CmdParameter("@nivel", nivel)

        db.ExecuteQuery(ds, sql, System.Data.CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Actualiza los estados de un conjunto de opciones de menú para una empresa y un estudio
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la Auditora</param>
    ''' <param name="idEstudio">Identificador del Estudio</param>
    ''' <param name="estado">Estado a establecer</param>
    ''' <param name="mnDesde">Opción de inicio</param>
    ''' <param name="mnHasta">Opción de cierre (incluida)</param>
    Public Sub ActualizarEstados(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal estado As String, ByVal mnDesde As String, ByVal mnHasta As String)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' SP_ActualizaEstadosMenu does the range update; mnDesde and mnHasta bound the option ids
        ' it touches.
        Dim cmd As String = "SP_ActualizaEstadosMenu"
        Try
            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@idEstudio", idEstudio)
            parameters(2) = New CmdParameter("@mnDesde", mnDesde)
            parameters(3) = New CmdParameter("@mnHasta", mnHasta)
            parameters(4) = New CmdParameter("@Estado", estado)
            ' No BeginTran is issued here, so any atomicity across the range is left to the stored
            ' procedure.
            db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
        Catch
            ' On failure a console line is written and the exception is rethrown with a plain
            ' Throw, which keeps its stack trace; Finally still closes the connection.
            System.Console.WriteLine("Error")
            Throw
        Finally
            db.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Sets the activo flag on MenuEstados rows whose idMenu lies between idMenu and Hasta and
    ''' whose idEstudio matches; idEmpresa is not part of the filter. Ids compare as strings, so a
    ''' range from "0401" to "0499" also covers deeper ids such as "040102".
    ''' </summary>
    Public Sub ActivarOpcionMenu(ByVal idMenu As String, ByVal idEstudio As Integer, ByVal Activar As Boolean, Optional ByVal Hasta As String = "")
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            Dim sql As String = "UPDATE MenuEstados SET activo = @activo WHERE idMenu BETWEEN @idMenu AND @Hasta AND idEstudio = @idEstudio "
            Dim prms(3) As CmdParameter
            prms(0) = New CmdParameter("@activo", Activar)
            prms(1) = New CmdParameter("@idMenu", idMenu)
            prms(2) = New CmdParameter("@idEstudio", idEstudio)
            ' An empty Hasta shrinks the range to one option: with idMenu "0401" and no Hasta,
            ' BETWEEN "0401" AND "0401" touches only that id.
            If Hasta = "" Then
                Hasta = idMenu
            End If
            prms(3) = New CmdParameter("@Hasta", Hasta)
            db.ExecuteCommand(sql, System.Data.CommandType.Text, prms)

        Catch ex As Exception
            Throw ex
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Devuelve un set de Datos con las rutas de una pagina dada a partir de una opción del menú
    ''' </summary>
    ''' <param name="idMenu">Identificador de la opción del menú</param>
    ''' <returns>DataSet con las rutas a verificar</returns>
    Public Function GeneraRutasPagina(ByVal idMenu As String) As System.Data.DataSet
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim ds As New DataSet
        ' The SP_Ruta stored procedure produces the rows, and the DataSet holds whatever result
        ' sets it returns for this idMenu.
        Dim cmd As String = "SP_Ruta"
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idMenu", idMenu)
        db.ExecuteQuery(ds, cmd, System.Data.CommandType.StoredProcedure, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Retorna el último Menú terminado
    ''' </summary>
    ''' <param name="idEstudio">Identificador del Estudio</param>
    ''' <param name="idEmpresa">Identificador de la Auditora</param>
    Public Function UltimoMenuTerminado(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As String
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' MAX over string ids picks the lexically greatest option whose estado is not 'P', among
        ' ids below '040408' by string comparison.
        Dim sql As String = "SELECT MAX(idMenu) AS Ultimo FROM MenuEstados " & _
                                "WHERE estado <> 'P' AND idEmpresa = @idEmpresa AND idEstudio = @idEstudio AND idMenu < '040408' "
        Dim ds As New DataSet
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        ' An aggregate with no GROUP BY always yields exactly one row, so Rows(0) exists; its
        ' value is NULL when nothing matched, and in that case the method returns Nothing.
        If IsDBNull(ds.Tables(0).Rows(0)("Ultimo")) Then
            Return Nothing
        End If
        ' The column value is an Object and is converted to String implicitly on return.
        Return ds.Tables(0).Rows(0)("Ultimo")
    End Function

    ''' <summary>
    ''' No return type is declared, so callers receive the DataSet typed as Object.
    ''' </summary>
    Public Function ObtenerMenuPlaneacionAnualExterna(ByVal Inicio As String, ByVal nivel As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idUsuario As Integer)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Uses the same prefix filter and depth formula as ObtenerMenu, but works the lengths out
        ' in SQL from LEN(@inicio). States come from MenuEstadosPlaneacionAnualExternas for the
        ' empresa and fiscal year, and estado falls back to 'A' when there is no row. An option
        ' whose Enlace is NULL passes the permission test whatever the user's profiles. There is
        ' no ORDER BY, so the row order is not fixed.
        Dim sql As String = " SELECT Menu.idMenu, descripcion, enlace, annoFiscal, Menu.opcional, " & _
        "        IsNull(MenuEstadosPlaneacionAnualExternas.Estado, 'A') AS estado, " & _
        "        CASE WHEN Len(Menu.idMenu) =  LEN(@inicio) + 2  THEN 0   " & _
        " ELSE ((Len(Menu.idMenu) / 2) - (  LEN(@inicio) / 2  )) - 1 END AS nivel   " & _
        "            FROM Menu  " & _
        "       LEFT JOIN MenuEstadosPlaneacionAnualExternas ON Menu.idMenu = MenuEstadosPlaneacionAnualExternas.idMenu    " & _
        "           AND MenuEstadosPlaneacionAnualExternas.idEmpresa = @idEmpresa " & _
        "           AND MenuEstadosPlaneacionAnualExternas.annoFiscal = IsNull(@annoFiscal, 0) " & _
        " WHERE Menu.IdMenu LIKE @inicio+ '%' AND Len(Menu.idMenu) > Len(@inicio)  AND  " & _
        "CASE WHEN Len(Menu.idMenu) = len(@inicio) + 2 THEN 0 " & _
        " ELSE ((Len(Menu.idMenu) / 2) - (len(@inicio) / 2)) -1 END <= @nivel  " & _
        " AND (Menu.idMenu IN (         " & _
        " SELECT Pagina.idMenu FROM Pagina  " & _
        "    INNER JOIN PaginaPerfil ON Pagina.idPagina = PaginaPerfil.idPagina    " & _
        "    INNER JOIN Perfil ON PaginaPerfil.idPerfil = Perfil.idPerfil    " & _
        "    INNER JOIN UsuarioEstudio ON UsuarioEstudio.idPerfil = Perfil.idPerfil  " & _
        "WHERE UsuarioEstudio.idUsuario = @idUsuario " & _
        "        AND UsuarioEstudio.idEmpresa = @idEmpresa)    OR Menu.Enlace IS NULL  ) "

        Dim ds As New DataSet
        Dim parameters(4) As CmdParameter
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        parameters(2) = New CmdParameter("@inicio", Inicio)
        parameters(3) = New CmdParameter("@nivel", nivel)
        parameters(4) = New CmdParameter("@idUsuario", idUsuario)

        db.ExecuteQuery(ds, sql, System.Data.CommandType.Text, parameters)
        Return ds
    End Function

    Public Sub ActualizarEstadosPlaneacionAnualExternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal estado As String, ByVal mnDesde As String, ByVal mnHasta As String)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Calls SP_ActualizaEstadosMenuPlaneacionExternas with the same parameters as
        ' ActualizarEstados, except that annoFiscal takes the place of idEstudio. There is no Try
        ' block, so an exception from ExecuteNonQuery reaches the caller unchanged.
        Dim cmd As String = "SP_ActualizaEstadosMenuPlaneacionExternas"
        Dim parameters(4) As CmdParameter
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        parameters(2) = New CmdParameter("@mnDesde", mnDesde)
        parameters(3) = New CmdParameter("@mnHasta", mnHasta)
        parameters(4) = New CmdParameter("@Estado", estado)
        db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
    End Sub

    ''' <summary>
    ''' Works like ObtenerMenuPlaneacionAnualExterna, except that it reads states from
    ''' MenuEstadosPlaneacionAnualInternas; the DataSet is also returned typed as Object.
    ''' </summary>
    Public Function ObtenerMenuPlaneacionAnualInterna(ByVal Inicio As String, ByVal nivel As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idUsuario As Integer)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = " SELECT Menu.idMenu, descripcion, enlace, annoFiscal,  Menu.opcional, " & _
        "        IsNull(MenuEstadosPlaneacionAnualInternas.Estado, 'A') AS estado, " & _
        "        CASE WHEN Len(Menu.idMenu) =  LEN(@inicio) + 2  THEN 0   " & _
        " ELSE ((Len(Menu.idMenu) / 2) - (  LEN(@inicio) / 2  )) - 1 END AS nivel   " & _
        "            FROM Menu  " & _
        "       LEFT JOIN MenuEstadosPlaneacionAnualInternas ON Menu.idMenu = MenuEstadosPlaneacionAnualInternas.idMenu    " & _
        "           AND MenuEstadosPlaneacionAnualInternas.idEmpresa = @idEmpresa " & _
        "           AND MenuEstadosPlaneacionAnualInternas.annoFiscal = IsNull(@annoFiscal, 0) " & _
        " WHERE Menu.IdMenu LIKE @inicio+ '%' AND Len(Menu.idMenu) > Len(@inicio)  AND  " & _
        "CASE WHEN Len(Menu.idMenu) = len(@inicio) + 2 THEN 0 " & _
        " ELSE ((Len(Menu.idMenu) / 2) - (len(@inicio) / 2)) -1 END <= @nivel  " & _
        " AND (Menu.idMenu IN (         " & _
        " SELECT Pagina.idMenu FROM Pagina  " & _
        "    INNER JOIN PaginaPerfil ON Pagina.idPagina = PaginaPerfil.idPagina    " & _
        "    INNER JOIN Perfil ON PaginaPerfil.idPerfil = Perfil.idPerfil    " & _
        "    INNER JOIN UsuarioEstudio ON UsuarioEstudio.idPerfil = Perfil.idPerfil  " & _
        "WHERE UsuarioEstudio.idUsuario = @idUsuario " & _
        "        AND UsuarioEstudio.idEmpresa = @idEmpresa)    OR Menu.Enlace IS NULL  ) "

        Dim ds As New DataSet
        Dim parameters(4) As CmdParameter
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        parameters(2) = New CmdParameter("@inicio", Inicio)
        parameters(3) = New CmdParameter("@nivel", nivel)
        parameters(4) = New CmdParameter("@idUsuario", idUsuario)

        db.ExecuteQuery(ds, sql, System.Data.CommandType.Text, parameters)
        Return ds
    End Function

    Public Sub ActualizarEstadosPlaneacionAnualInternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal estado As String, ByVal mnDesde As String, ByVal mnHasta As String)
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Uses the same call shape as the external variant, aimed at
        ' SP_ActualizaEstadosMenuPlaneacionInternas.
        Dim cmd As String = "SP_ActualizaEstadosMenuPlaneacionInternas"
        Dim parameters(4) As CmdParameter
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        parameters(2) = New CmdParameter("@mnDesde", mnDesde)
        parameters(3) = New CmdParameter("@mnHasta", mnHasta)
        parameters(4) = New CmdParameter("@Estado", estado)
        db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
    End Sub

    Public Function PerfilAcceso(ByVal idPerfil As String) As System.Data.DataSet
        Dim db As IDataBase = DirectCast(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Lists the options one profile can reach. The WHERE on PaginaPerfil.idPerfil drops rows
        ' where the LEFT JOINs found no match, so the joins up to PaginaPerfil act as inner joins.
        ' DISTINCT removes repeats when several pages of the profile point to the same option.
        ' Here nivel is the raw id length, not the segment count used by ObtenerMenu.
        Dim sql As String = "SELECT DISTINCT Menu.idMenu, Menu.descripcion, Perfil.idPerfil," & _
                            " DescripcionModificada.texto, Len(Menu.idMenu) as nivel" & _
            " FROM Menu " & _
            " LEFT JOIN Pagina on Menu.idMenu = Pagina.idMenu" & _
            " LEFT JOIN PaginaPerfil on PaginaPerfil.idPagina = Pagina.idPagina" & _
            " LEFT JOIN Perfil on Perfil.idPerfil = PaginaPerfil.idPerfil" & _
            " LEFT JOIN DescripcionModificada on DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
            " WHERE PaginaPerfil.idPerfil = @idPerfil " & _
            " ORDER BY Menu.idMenu"
        Dim ds As New DataSet
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idPerfil", idPerfil)
        db.ExecuteQuery(ds, sql, System.Data.CommandType.Text, parameters)
        Return ds
    End Function

End Class

End Namespace
