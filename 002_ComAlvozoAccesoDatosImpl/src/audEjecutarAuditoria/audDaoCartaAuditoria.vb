' Reads and writes audit letter data in the CartadeEntrega table, plus the sites, areas, auditors
' and stock phrases used to build a letter. Each public method asks LocalizadorAccesoDatos for an
' IDataBase, builds SQL text with named parameters, and either fills a new DataSet through
' ExecuteQuery or runs ExecuteNonQuery. Most letter methods share one key (idMenu, idEmpresa,
' idEstudio, NivelInforme) and the optional filters idSitioSeleccionado, idEstudioArea and
' idFechaCorte; a zero leaves that condition out of the SQL and sends DBNull.
' GuardarCartaAuditoriaControlInterno is the only method that inserts a letter row; the
' destination, text and validation saves only UPDATE, so they change nothing until that row
' exists. Write methods turn any exception into -1 and close the connection in Finally; read
' methods have no Try, so their exceptions reach the caller.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos
Imports System.Data

Namespace audEjecutarAuditoria
''' <summary>
''' Holds no fields. Each method asks LocalizadorAccesoDatos for an IDataBase on every call, so the
''' methods share no state and can be called in any order, apart from the insert-before-update rule
''' for letters.
''' </summary>
Public Class audDaoCartaAuditoria

#Region "Carta de Auditoria "

#Region "Asignacion de Responsabilidades"

    ''' <summary>
    ''' Consulta Asignacion de Responsabilidades
    ''' </summary>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="IdEstudio">Estudio</param>
    ''' <param name="idEtapa">Etapa</param>
    ''' <param name="idUsuario">Usuario</param>
    ''' <param name="Nombre">Nombre</param>
    ''' <returns>Dataset con las Asignacion de Responsabilidades</returns>
    ''' <remarks></remarks>
    Public Function consultarAsignaciondeResponsabilidadesyAuditoresRegionales(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, _
                                                                               ByVal idEtapa As String, Optional ByVal idUsuario As String = "", _
                                                                               Optional ByVal Nombre As String = "") As DataSet
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim ResponsabilidadesAuditores As DataSet
        Dim pms As CmdParameter()

        ' Three SELECTs are merged with UNION inside the derived table Usuarios. The first lists
        ' regional auditors for the study and stage. The second lists letter senders for the
        ' company and study, leaving out senders picked up by the third SELECT. The third lists
        ' users with an asignarresponsabilidad row whose profile is in the listed set. Only the
        ' third reads real porcentaje and costohora values; isnull turns a NULL into 0, and the
        ' other two branches report 0. UNION drops rows that are equal in all six columns, so one
        ' user can still appear once per distinct profile or percentage.
        Dim s_sql As String = "" _
                            & " " _
                            & " SELECT * " _
                            & " FROM ( " _
                            & " SELECT DISTINCT AR.idUsuario   " _
                            & "  ,nombreUsuario+' '+apellidoUsuario as Auditor, " _
                            & "  texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad  " _
                            & "  ,0 as porcentaje,0 as costoHora  " _
                            & "  FROM AuditoresRegionalesporestudio AR " _
                            & "  INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional " _
                            & "  INNER JOIN Usuario ON AR.idUsuario=Usuario.idUsuario " _
                            & "  INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario " _
                            & "  INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil   " _
                            & "  INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion   " _
                            & "  WHERE ER.idEstudio= @idEstudio     " _
                            & "  AND ER.idEtapa= @idEtapa   " _
                            & "  UNION " _
                            & " 	SELECT DISTINCT nombreRemitente as idUsuario ,nombreUsuario+' '+apellidoUsuario as Auditor, " _
                            & " 	texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad  " _
                            & " 	,0 as porcentaje,0 as costoHora " _
                            & " 	FROM CartadeEntrega " _
                            & " 	INNER JOIN Usuario ON CartadeEntrega.nombreRemitente=Usuario.idUsuario " _
                            & " 	INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario " _
                            & " 	INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil  " _
                            & " 	INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion  " _
                            & " 	Where CartadeEntrega.idEmpresa=@idEmpresa " _
                            & " 	and CartadeEntrega.idEstudio=@idEstudio " _
                            & " 	AND CartadeEntrega.nombreRemitente NOT IN ( " _
                            & " 	  SELECT DISTINCT usuario.idUsuario " _
                            & " 	  FROM usuario " _
                            & " 	  LEFT JOIN usuarioEstudio ON   " _
                            & " 	  usuario.idUsuario = usuarioEstudio.idUsuario  " _
                            & " 	  INNER JOIN asignarresponsabilidad ON   " _
                            & " 	  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario  " _
                            & " 		AND asignarresponsabilidad.idEstudio = @idEstudio  " _
                            & " 		AND asignarresponsabilidad.idEmpresa = @idEmpresa  " _
                            & " 	  WHERE usuarioEstudio.idPerfil IN (14,16,18,19)  " _
                            & " 	) " _
                            & " 	UNION " _
                            & " 		SELECT DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor,  " _
                            & " 		  texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad " _
                            & " 		  , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje  " _
                            & " 		  ,isnull(asignarresponsabilidad.costohora,0) as costohora   " _
                            & " 		  FROM usuario   " _
                            & " 		  LEFT JOIN usuarioEstudio ON   " _
                            & " 		  usuario.idUsuario = usuarioEstudio.idUsuario   " _
                            & " 		  LEFT JOIN perfil ON   " _
                            & " 		  usuarioEstudio.idPerfil = perfil.idPerfil  " _
                            & " 		  LEFT JOIN descripcionModificada ON   " _
                            & " 		  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion   " _
                            & " 		  INNER JOIN asignarresponsabilidad ON " _
                            & " 		  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario  " _
                            & " 		AND asignarresponsabilidad.idEstudio = @idEstudio   " _
                            & " 		AND asignarresponsabilidad.idEmpresa = @idEmpresa " _
                            & " 		WHERE usuarioEstudio.idPerfil IN (14,16,18,19)  " _
                            & " ) AS Usuarios WHERE 1 = 1 "

        ' The filters go on the outer query, so they act on the merged rows of all three branches.
        ' WHERE 1 = 1 lets each one start with AND whether or not the other is present. idUsuario
        ' must match exactly.
        If idUsuario <> "" Then
            s_sql = s_sql & " AND idUsuario= @idUsuario "
        End If
        If Nombre <> "" Then
            ' Matches Nombre anywhere inside the concatenated name: 'Per' matches 'Ana Perez'.
            ' Because @Nombre goes inside the LIKE pattern, a % or _ typed by the user acts as a
            ' wildcard.
            s_sql = s_sql & " AND Auditor like '%' + @Nombre + '%' "
        End If

        ResponsabilidadesAuditores = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(4)
        ' All five parameters are always sent, even when the SQL uses neither @idUsuario nor
        ' @Nombre. An empty text goes as an empty string, not as DBNull. ReDim pms(4) gives
        ' indexes 0 to 4.
        pms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        pms(1) = New CmdParameter("@idEstudio", IdEstudio)
        pms(2) = New CmdParameter("@idEtapa", idEtapa)
        pms(3) = New CmdParameter("@idUsuario", idUsuario)
        pms(4) = New CmdParameter("@Nombre", Nombre)
        ' ExecuteQuery fills the DataSet passed in, and the method returns that same instance.
        db.ExecuteQuery(ResponsabilidadesAuditores, s_sql, CommandType.Text, pms)
        Return ResponsabilidadesAuditores
    End Function

    ''' <summary>
    ''' Consultar Sitio seleccionados para el checklist en estado en estudio
    ''' </summary>
    ''' <param name="idEstudio">Estudio</param>
    ''' <returns>Dataset de sitios seleccionados</returns>
    ''' <remarks>Lista de Sitios</remarks>
    Public Function ConsultarSitioSeleccionadosCheckListEnEstadoEstudio(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet

        ' INNER JOINs to AreaOrganizacional and EstudioArea drop any site that lacks either one. A
        ' missing zone or office only leaves those columns NULL. Because SitioCheckList is also an
        ' INNER JOIN on idSitio, seleccionado always equals the site id and SitioConArea is the
        ' constant 1. A site with several checklist rows in state 'E' appears once per row.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim Sitios As DataSet
        Dim pms As CmdParameter()
        ' nombresitio joins id, area, office and zone with dashes. A dash joined to a NULL office
        ' gives NULL, so isnull drops the whole "-office" piece. Site 12 in area Norte with
        ' office Centro and zone Z1 gives "12-Norte-Centro-Z1". With neither office nor zone it
        ' gives "12-Norte". Only checklists with EstadoRespondidoCheck 'E' are listed.
        Dim s_sql = "" _
                    & "SELECT Sitio.idSitio,SitioCheckList.idSitioSeleccionado, " _
                    & "  Sitio.idArea , AreaOrganizacional.nombreArea, " _
                    & " Oficina.idOficina, Oficina.nombreOficina, " _
                    & " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " _
                    & " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " _
                    & " ,1 as SitioConArea " _
                    & " ,isnull(SitioCheckList.idSitio,0) as seleccionado " _
                    & " FROM Sitio " _
                    & " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " _
                    & " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " _
                    & " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " _
                    & " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " _
                    & " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " _
                    & " WHERE Sitio.idEstudio = @idEstudio " _
                    & " AND Sitio.idEtapa=@idEtapa " _
                    & " AND SitioCheckList.EstadoRespondidoCheck='E' "

        Sitios = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(1)
        pms(0) = New CmdParameter("@idEstudio", idEstudio)
        pms(1) = New CmdParameter("@idEtapa", idEtapa)
        ' Both parameters are used by the SQL text above, so none of them is sent as DBNull here.
        db.ExecuteQuery(Sitios, s_sql, CommandType.Text, pms)
        Return Sitios
    End Function

    ''' <summary>
    ''' Consultar los Sitios con checklist terminado para el informe
    ''' </summary>
    ''' <param name="idEstudio">Estudio</param>
    ''' <returns>Dataset de Sitios</returns>
    ''' <remarks>Lista de Sitios</remarks>
    Public Function ConsultarSitiosParaInforme(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal Sitios As String = "", Optional ByVal idUsuario As String = "") As DataSet

        ' Lists checklists in state 'T' for the study and stage. nombresitio is built the same way
        ' as in ConsultarSitioSeleccionadosCheckListEnEstadoEstudio. Study and stage are tested in
        ' the ON clause of the INNER JOIN to Sitio, which filters the same way as a WHERE
        ' condition would. WHERE 1 = 1 lets the optional blocks below start with AND.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sit As DataSet
        Dim pms As CmdParameter()
        Dim s_sql = "" _
                    & "   SELECT	S.idSitio,SC.idSitioSeleccionado, " _
                    & " S.idArea , AO.nombreArea, " _
                    & " O.idOficina, O.nombreOficina, " _
                    & " R.idZona, R.nombreZona, " _
                    & " (cast(S.idSitio as varchar(50)) +'-'+ AO.nombreArea+isnull('-'+O.nombreOficina,'')+isnull('-'+R.nombreZona,'')) as nombresitio " _
                    & " FROM SitioCheckList SC " _
                    & " INNER JOIN Sitio S ON S.idSitio=SC.idSitio " _
                    & " AND S.idEtapa=@idEtapa " _
                    & " AND S.idEstudio= @idEstudio" _
                    & "  INNER JOIN AreaOrganizacional AO ON S.idArea = AO.idArea  " _
                    & " INNER JOIN EstudioArea EA ON S.idEstudioArea = EA.idEstudioArea " _
                    & " LEFT JOIN ZonaGeografica R ON S.idZona = R.idZona  " _
                    & " LEFT JOIN Oficina O ON S.idOficina = O.idOficina " _
                    & " WHERE 1 = 1 " _
                    & " AND SC.EstadoRespondidoCheck='T' "

        ' With a user, only sites whose idZona is one of the regions assigned to that user for the
        ' same study and stage are kept. A site with a NULL zone never matches IN, so it
        ' disappears whenever a user is given.
        If idUsuario <> "" Then
            s_sql = s_sql & "  AND S.idZona IN (  " _
                        & "	SELECT DISTINCT idRegional  " _
                        & "	FROM AuditoresRegionalesporestudio AR  " _
                        & "	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional  " _
                        & "	WHERE idEstudio= @idEstudio  " _
                        & "	AND idEtapa= @idEtapa  " _
                        & "	AND idUsuario= @idUsuario  " _
                        & ")  " _
                        & "AND SC.EstadoRespondidoCheck='T' "
        End If

        ' Sitios is a comma-separated id list, and each piece gets its own parameter. '3, 7'
        ' appends IN (@idSitio0,@idSitio1) and, after Trim, sends '3' and '7'. A doubled comma
        ' such as '3,,7' yields an empty string as a value. An empty Sitios keeps the array empty,
        ' so no IN clause and no list parameters are added.
        Dim valoresSitios As String() = New String() {}
        If Sitios <> "" Then
            valoresSitios = Sitios.Split(","c)
            s_sql = s_sql & "AND S.idSitio IN (" & NombresParametrosLista("@idSitio", valoresSitios.Length) & ")"
        End If

        sit = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(2 + valoresSitios.Length)
        ' Indexes 0 to 2 hold the fixed parameters and the site values follow. With two sites,
        ' ReDim pms(4) gives five slots, and AgregarParametrosLista fills indexes 3 and 4.
        pms(0) = New CmdParameter("@idEstudio ", idEstudio)
        pms(1) = New CmdParameter("@idEtapa ", idEtapa)
        ' @idUsuario is always sent, as DBNull when no user is given. The SQL only refers to it
        ' when the regional filter block was appended.
        If idUsuario = "" Then
            pms(2) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            pms(2) = New CmdParameter("@idUsuario", idUsuario)
        End If
        ' Start index 3 must equal the number of fixed parameters above. Adding or removing one
        ' means changing both this offset and the ReDim size.
        AgregarParametrosLista(pms, 3, "@idSitio", valoresSitios)
        db.ExecuteQuery(sit, s_sql, CommandType.Text, pms)
        Return sit
    End Function

    ''' <summary>
    ''' Consultar Areas para los Sitios con  checklist terminado para el informe
    ''' </summary>
    ''' <param name="idEstudio">Estudio</param>
    ''' <returns>Dataset de las areas de los sitios</returns>
    ''' <remarks>Lista de Areas</remarks>
    Public Function ConsultarAreasParaInforme(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal Areas As String = "") As DataSet

        ' DISTINCT returns one row per area and study area among sites of the study and stage that
        ' have any checklist row, whatever its state. There is no WHERE 1 = 1 here, so the
        ' optional area list opens the WHERE clause itself. Any further condition must follow it
        ' with AND, or open WHERE when no list was given.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim sit As DataSet
        Dim pms As CmdParameter()
        Dim s_sql = "" _
                    & "   SELECT	DISTINCT S.idArea , AO.nombreArea, " _
                    & " EA.idEstudioArea" _
                    & "  FROM SitioCheckList SC " _
                    & " INNER JOIN Sitio S ON S.idSitio=SC.idSitio " _
                    & " AND S.idEtapa=@idEtapa " _
                    & " AND S.idEstudio= @idEstudio" _
                    & "  INNER JOIN AreaOrganizacional AO ON S.idArea = AO.idArea " _
                    & " INNER JOIN EstudioArea EA ON S.idEstudioArea = EA.idEstudioArea  "

        Dim valoresAreas As String() = New String() {}
        If Areas <> "" Then
            valoresAreas = Areas.Split(","c)
            ' '2,5' appends WHERE S.idArea IN (@idArea0,@idArea1). The parameter names come from
            ' the same prefix used by AgregarParametrosLista below, so the two must stay
            ' identical.
            s_sql = s_sql & "WHERE S.idArea IN (" & NombresParametrosLista("@idArea", valoresAreas.Length) & ")"
        End If

        sit = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(1 + valoresAreas.Length)
        ' Fixed parameters take indexes 0 and 1, so list values start at index 2. With three
        ' areas, ReDim pms(4) gives five slots, and indexes 2 to 4 receive the trimmed area
        ' values.
        pms(0) = New CmdParameter("@idEstudio ", idEstudio)
        pms(1) = New CmdParameter("@idEtapa ", idEtapa)
        AgregarParametrosLista(pms, 2, "@idArea", valoresAreas)
        db.ExecuteQuery(sit, s_sql, CommandType.Text, pms)
        Return sit
    End Function

    ''' <summary>
    ''' Arma la lista de nombres de parametros para una clausula IN
    ''' </summary>
    Private Function NombresParametrosLista(ByVal prefijo As String, ByVal cantidad As Integer) As String
        ' Numbers the names from 0, so cantidad 3 with prefix '@idSitio' returns
        ' '@idSitio0,@idSitio1,@idSitio2'. A count of 0 declares a zero-length array and returns
        ' an empty string. The callers skip the call for an empty list, so they never send an
        ' empty IN ().
        Dim nombres(cantidad - 1) As String
        For i As Integer = 0 To cantidad - 1
            nombres(i) = prefijo & i
        Next
        Return String.Join(",", nombres)
    End Function

    ''' <summary>
    ''' Agrega los parametros de una clausula IN a partir de la posicion indicada
    ''' </summary>
    Private Sub AgregarParametrosLista(ByVal pms As CmdParameter(), ByVal inicio As Integer, ByVal prefijo As String, ByVal valores As String())
        ' Writes into the caller's array, which is passed by reference as all arrays are. The
        ' caller must already have sized it to at least inicio + valores.Length, or an
        ' IndexOutOfRangeException is thrown. Names use the same prefix-plus-index form as
        ' NombresParametrosLista, so the placeholders and the values line up one to one.
        For i As Integer = 0 To valores.Length - 1
            pms(inicio + i) = New CmdParameter(prefijo & i, valores(i).Trim())
        Next
    End Sub

#End Region

#Region "Mantenimiento de Cartas de Auditoria - Control Interno"

    ''' <summary>
    ''' Actualiza el nivel de informe
    ''' </summary>
    ''' <returns>Cantidad de Filas Afectadas</returns>
    ''' <remarks></remarks>
    Public Function ActualizarNivelInformeControlInterno() As Integer
        ' Sets NivelInforme to 'CI' on every CartadeEntrega row with the fixed menu code, across
        ' all companies and studies, and returns the number of rows changed. An exception while
        ' executing yields -1, and Finally closes the connection on both paths.
        Dim bd As IDataBase
        bd = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim SqlStr As String = "" _
                     & " UPDATE CartadeEntrega " _
                     & " SET NivelInforme = 'CI' " _
                     & " WHERE idMenu = '040405' "
        Try
            Dim pms As CmdParameter()
            ReDim pms(0)
            pms(0) = New CmdParameter("@idMenu ", DBNull.Value)
            Return bd.ExecuteNonQuery(SqlStr, CommandType.Text, pms)
        Catch ex As Exception
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Consultar Nivel de la Carta de entrega
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <returns>Dataset de los niveles de las cartas de entrega</returns>
    ''' <remarks>Lista de niveles de las cartas de entrega</remarks>
    Public Function ConsultarNivelCartaEntrega(ByVal idMenu As String) As DataSet

        ' Reads NivelesCarta, not CartadeEntrega, and returns the NivelInforme values configured
        ' for one menu. Callers then pass those values as the NivelInforme key to the letter
        ' methods below.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim Niveles As DataSet
        Dim pms As CmdParameter()
        Dim s_sql = "" _
                    & " SELECT idMenu,NivelInforme " _
                    & " FROM NivelesCarta " _
                    & " WHERE idMenu = @idMenu "

        Niveles = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(0)
        pms(0) = New CmdParameter("@idMenu ", idMenu)
        db.ExecuteQuery(Niveles, s_sql, CommandType.Text, pms)
        Return Niveles
    End Function

    ''' <summary>
    ''' Consultar Frases de Cortesia
    ''' </summary>
    ''' <returns>Dataset de las frases de cortesia</returns>
    ''' <remarks>Lista de Frases de Cortesia</remarks>
    Public Function ConsultarFrasesdeCortesia(Optional ByVal idFraseCortesia As String = "") As DataSet

        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim Frases As DataSet
        Dim pms As CmdParameter()
        Dim s_sql = "" _
                    & " SELECT idFraseCortesia,fraseCortesia " _
                    & " FROM fraseCortesia "
        ' Without an id, all phrases are returned. The WHERE clause is appended only when an id is
        ' given. The single parameter is always sent, as DBNull when the text does not use it.
        If idFraseCortesia <> "" Then
            s_sql = s_sql & " WHERE idFraseCortesia = @idFraseCortesia "
        End If

        'Arma los Parametros para la consulta
        ReDim pms(0)
        If idFraseCortesia = "" Then
            pms(0) = New CmdParameter("@idFraseCortesia ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idFraseCortesia ", idFraseCortesia)
        End If

        Frases = New DataSet
        ' The id is compared as text; the method does not check whether it is numeric.
        db.ExecuteQuery(Frases, s_sql, CommandType.Text, pms)
        Return Frases
    End Function

    ''' <summary>
    ''' Consultar Frases de Despedida
    ''' </summary>
    ''' <returns>Dataset de las frasesde despedida</returns>
    ''' <remarks>Lista de Frases de Despedida</remarks>
    Public Function ConsultarFrasesdeDespedida(Optional ByVal idFraseDespedida As String = "") As DataSet

        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim Frases As DataSet
        Dim pms As CmdParameter()
        Dim s_sql = "" _
                    & " SELECT idFraseDespedida,fraseDespedida " _
                    & " FROM FrasesDespedida "

        Frases = New DataSet
        ' Same pattern as ConsultarFrasesdeCortesia, but reading the FrasesDespedida table. Here
        ' the DataSet is created before the WHERE is added, which makes no difference to the
        ' result.
        If idFraseDespedida <> "" Then
            s_sql = s_sql & " WHERE idFraseDespedida = @idFraseDespedida "
        End If

        'Arma los Parametros para la consulta
        ReDim pms(0)
        If idFraseDespedida = "" Then
            pms(0) = New CmdParameter("@idFraseDespedida ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idFraseDespedida ", idFraseDespedida)
        End If

        db.ExecuteQuery(Frases, s_sql, CommandType.Text, pms)
        Return Frases
    End Function

    ''' <summary>
    ''' Consultar los datos de la parte de origen
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idCarta">Carta</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <returns>Dataset Carta de Entrega</returns>
    ''' <remarks></remarks>
    Public Function ConsultardatosOrigen(ByVal idMenu As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, _
                                         ByVal NivelInforme As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, _
                                         Optional ByVal idCarta As String = "", Optional ByVal idFechaCorte As String = "") As DataSet
        ' Reads the sender part of the letter. With no idCarta, @idCarta is DBNull, so
        ' isnull(@idCarta,idCarta) turns the test into idCarta = idCarta, which accepts every row
        ' with a non-null idCarta. GrupoAuditor comes back as an empty string instead of NULL.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim CartaEntrega As DataSet
        Dim pms As CmdParameter()

        Dim s_sql As String _
                    = " SELECT idMenu, idCarta, ciudadorigen, fechaorigen, nombreRemitente, idCargo,isnull(GrupoAuditor ,'') as GrupoAuditor " _
                    & " FROM CartadeEntrega " _
                    & " WHERE idCarta= isnull(@idCarta,idCarta) and  idMenu=@idMenu " _
                    & " AND idEmpresa=@idEmpresa " _
                    & " AND idEstudio=@idEstudio " _
                    & " AND NivelInforme=@NivelInforme "

        ' A zero site or study area means the column is not filtered: the condition is left out
        ' and the matching parameter below is DBNull. With both at zero, the query can return
        ' several letters for the same key, one per site or area.
        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If

        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If

        ' idFechaCorte is a string here, while the other letter methods take an integer. The
        ' filter is added only for a text that is neither empty nor equal to 0, so '' and '0' both
        ' mean no cut-off filter. AndAlso checks for empty text before the numeric test runs. A
        ' non-numeric text such as 'x' throws InvalidCastException when compared with 0.
        If idFechaCorte <> "" AndAlso idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        CartaEntrega = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(7)
        ' All eight parameters are sent in every case, even those whose conditions were left out
        ' of the text, with DBNull standing in for the ones not used.
        If idCarta = "" Then
            pms(0) = New CmdParameter("@idCarta ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idCarta ", idCarta)
        End If
        pms(1) = New CmdParameter("@idMenu ", idMenu)
        pms(2) = New CmdParameter("@idEmpresa ", idEmpresa)
        pms(3) = New CmdParameter("@idEstudio ", idEstudio)
        pms(4) = New CmdParameter("@NivelInforme ", NivelInforme)
        If idSitioSeleccionado = 0 Then
            pms(5) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
        Else
            pms(5) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            pms(6) = New CmdParameter("@idEstudioArea ", DBNull.Value)
        Else
            pms(6) = New CmdParameter("@idEstudioArea ", idEstudioArea)
        End If
        ' Mirrors the test that added the cut-off condition, so @idFechaCorte gets a real value
        ' exactly when the SQL uses it. OrElse stops at the empty check before any numeric
        ' conversion.
        If idFechaCorte = "" OrElse idFechaCorte = 0 Then
            pms(7) = New CmdParameter("@idFechaCorte ", DBNull.Value)
        Else
            pms(7) = New CmdParameter("@idFechaCorte ", idFechaCorte)
        End If

        db.ExecuteQuery(CartaEntrega, s_sql, CommandType.Text, pms)
        Return CartaEntrega
    End Function

    ''' <summary>
    ''' Guardar la Carta de Auditoria de la Carta de Entrega en el Control Interno
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="GrupoAuditor"></param>
    ''' <returns>Cantidad de filas efectadas</returns>
    ''' <remarks></remarks>
    Public Function GuardarCartaAuditoriaControlInterno(ByVal idMenu As String, ByVal ciudadorigen As String, ByVal fechaorigen As Date, _
                                      ByVal nombreRemitente As String, ByVal idCargo As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal GrupoAuditor As String, ByVal NivelInforme As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer) As Integer
        ' Upsert in a single batch. IF NOT EXISTS looks for a row with the same key. If there is
        ' none, it INSERTs all twelve columns; otherwise it UPDATEs only the sender fields and
        ' GrupoAuditor, leaving the key columns unchanged.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim s_sql As String _
            = " IF NOT EXISTS ( " _
            & " SELECT TOP 1 1 " _
            & " FROM CartadeEntrega " _
            & " WHERE idMenu = @idMenu " _
            & " AND idEmpresa=@idEmpresa " _
            & " AND idEstudio=@idEstudio " _
            & " AND NivelInforme=@NivelInforme "

        ' A zero site, area or cut-off drops that condition from the existence check. For example,
        ' with idSitioSeleccionado 0 and an existing row for site 5 under the same menu, company,
        ' study and level, NOT EXISTS is false. No row is inserted, and the UPDATE, which also has
        ' no site condition, rewrites the site 5 row.
        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        ' On insert, zeros arrive as DBNull and are stored as NULL. A letter saved with site 0
        ' therefore holds NULL in idSitioSeleccionado. A later read with site 0 leaves out the
        ' site condition and still finds it.
        s_sql = s_sql & " ) " _
                       & " INSERT INTO CartadeEntrega (idMenu, ciudadorigen, fechaorigen, nombreRemitente, idCargo,idEmpresa,idEstudio,GrupoAuditor,NivelInforme,idSitioSeleccionado,idEstudioArea,idFechaCorte) " _
                       & " VALUES (@idMenu, @ciudadorigen, @fechaorigen, @nombreRemitente, @idCargo,@idEmpresa,@idEstudio,@grupoAuditor,@NivelInforme,@idSitioSeleccionado,@idEstudioArea,@idFechaCorte)" _
                       & "  ELSE " _
                       & " UPDATE CartadeEntrega " _
                       & " SET ciudadorigen = @ciudadorigen " _
                       & " ,fechaorigen = @fechaorigen " _
                       & " ,nombreRemitente = @nombreRemitente " _
                       & " ,idCargo = @idCargo " _
                       & " ,GrupoAuditor = @grupoAuditor " _
                       & " WHERE idMenu = @idMenu " _
                       & " AND idEmpresa=@idEmpresa " _
                       & " AND idEstudio=@idEstudio " _
                       & " AND NivelInforme=@NivelInforme "
        ' These conditions must stay identical to the ones added to the existence check. Otherwise
        ' the branch chosen and the rows the UPDATE touches would be judged on different sets of
        ' rows.
        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        Try
            Dim pms As CmdParameter()
            ReDim pms(11)
            pms(0) = New CmdParameter("@idMenu ", idMenu)
            pms(1) = New CmdParameter("@ciudadorigen", ciudadorigen)
            ' Rebuilding the Date from year, month and day drops the time of day. A value at 14:30
            ' is stored as 00:00 of the same day.
            pms(2) = New CmdParameter("@fechaorigen", _
                                      New Date(Year(fechaorigen), Month(fechaorigen), DateAndTime.Day(fechaorigen)))
            pms(3) = New CmdParameter("@nombreRemitente", nombreRemitente)
            pms(4) = New CmdParameter("@idCargo", idCargo)
            pms(5) = New CmdParameter("@idEmpresa ", idEmpresa)
            pms(6) = New CmdParameter("@idEstudio ", idEstudio)
            ' The SQL writes @grupoAuditor in lowercase while other names keep their own case, so
            ' name matching here relies on how the provider compares parameter names.
            pms(7) = New CmdParameter("@grupoAuditor ", GrupoAuditor)
            pms(8) = New CmdParameter("@NivelInforme ", NivelInforme)
            If idSitioSeleccionado = 0 Then
                pms(9) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
            Else
                pms(9) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
            End If
            If idEstudioArea = 0 Then
                pms(10) = New CmdParameter("@idEstudioArea ", DBNull.Value)
            Else
                pms(10) = New CmdParameter("@idEstudioArea ", idEstudioArea)
            End If
            If idFechaCorte = 0 Then
                pms(11) = New CmdParameter("@idFechaCorte ", DBNull.Value)
            Else
                pms(11) = New CmdParameter("@idFechaCorte ", idFechaCorte)
            End If

            ' Any exception while building parameters or executing yields -1. Finally closes the
            ' connection on both paths.
            Return db.ExecuteNonQuery(s_sql, CommandType.Text, pms)
        Catch ex As Exception
            Return -1
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Consultar los datos de la parte destino
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <param name="idCarta">Carta</param>
    ''' <returns>Dataset de la carta de entrega</returns>
    ''' <remarks></remarks>
    Public Function ConsultardatosDestino(ByVal idMenu As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, _
                                          ByVal NivelInforme As String, _
                                         ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer, _
                                        Optional ByVal idCarta As String = "") As DataSet
        ' Reads the recipient fields and estadoInforme that
        ' GuardarCartaAuditoriaDestinoControlInterno writes. Key handling matches
        ' ConsultardatosOrigen, except that idFechaCorte is an integer and only 0 means no cut-off
        ' filter.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim CartaEntrega As DataSet
        Dim pms As CmdParameter()

        Dim s_sql As String _
                        = "SELECT  para, idFuncionario, idCargoDestinatario, ciudadDestino, estadoInforme " _
                        & " FROM CartadeEntrega " _
                        & " WHERE idCarta= isnull(@idCarta,idCarta) and  idMenu=@idMenu " _
                        & " AND idEmpresa=@idEmpresa " _
                        & " AND idEstudio=@idEstudio " _
                        & " AND NivelInforme=@NivelInforme "

        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If

        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If

        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        CartaEntrega = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(7)
        ' Same parameter layout as ConsultardatosOrigen: index 0 is the optional letter id, 1 to 4
        ' the fixed key, and 5 to 7 the optional filters, sent as DBNull when zero.
        If idCarta = "" Then
            pms(0) = New CmdParameter("@idCarta ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idCarta ", idCarta)
        End If
        pms(1) = New CmdParameter("@idMenu ", idMenu)
        pms(2) = New CmdParameter("@idEmpresa ", idEmpresa)
        pms(3) = New CmdParameter("@idEstudio ", idEstudio)
        pms(4) = New CmdParameter("@NivelInforme ", NivelInforme)
        If idSitioSeleccionado = 0 Then
            pms(5) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
        Else
            pms(5) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            pms(6) = New CmdParameter("@idEstudioArea ", DBNull.Value)
        Else
            pms(6) = New CmdParameter("@idEstudioArea ", idEstudioArea)
        End If
        If idFechaCorte = 0 Then
            pms(7) = New CmdParameter("@idFechaCorte ", DBNull.Value)
        Else
            pms(7) = New CmdParameter("@idFechaCorte ", idFechaCorte)
        End If

        db.ExecuteQuery(CartaEntrega, s_sql, CommandType.Text, pms)
        Return CartaEntrega
    End Function

    ''' <summary>
    ''' Updates only the recipient fields and estadoInforme of letters that already exist. It never
    ''' inserts, so before GuardarCartaAuditoriaControlInterno has created the row it affects
    ''' nothing. A zero site, area or cut-off drops that condition, so the update then reaches every
    ''' letter that matches the rest of the key.
    ''' </summary>
    Public Function GuardarCartaAuditoriaDestinoControlInterno(ByVal idMenu As String, ByVal para As String, ByVal idFuncionario As Integer, ByVal idCargoDestinatario As Integer, ByVal ciudadDestino As String, _
                                     ByVal estadoInforme As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal NivelInforme As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer) As Integer
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim s_sql As String _
            = " UPDATE CartadeEntrega " _
            & " SET para = @para " _
            & " ,idFuncionario = @idFuncionario " _
            & " ,idCargoDestinatario = @idCargoDestinatario " _
            & " ,ciudadDestino = @ciudadDestino " _
            & " ,estadoInforme = @estadoInforme " _
            & " WHERE idMenu = @idMenu " _
            & " AND idEmpresa=@idEmpresa " _
            & " AND idEstudio=@idEstudio " _
            & " AND NivelInforme=@NivelInforme "

        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        Try
            Dim pms As CmdParameter()
            ReDim pms(11)
            ' Twelve slots: indexes 0 and 6 to 8 carry the key, 1 to 5 the new values, and 9 to 11
            ' the optional filters as DBNull when zero. The order does not need to match the SQL,
            ' since parameters are named.
            pms(0) = New CmdParameter("@idMenu ", idMenu)
            pms(1) = New CmdParameter("@para", para)
            pms(2) = New CmdParameter("@idFuncionario", idFuncionario)
            pms(3) = New CmdParameter("@idCargoDestinatario", idCargoDestinatario)
            pms(4) = New CmdParameter("@ciudadDestino", ciudadDestino)
            pms(5) = New CmdParameter("@estadoInforme", estadoInforme)
            pms(6) = New CmdParameter("@idEmpresa ", idEmpresa)
            pms(7) = New CmdParameter("@idEstudio ", idEstudio)
            pms(8) = New CmdParameter("@NivelInforme ", NivelInforme)
            If idSitioSeleccionado = 0 Then
                pms(9) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
            Else
                pms(9) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
            End If
            If idEstudioArea = 0 Then
                pms(10) = New CmdParameter("@idEstudioArea ", DBNull.Value)
            Else
                pms(10) = New CmdParameter("@idEstudioArea ", idEstudioArea)
            End If
            If idFechaCorte = 0 Then
                pms(11) = New CmdParameter("@idFechaCorte ", DBNull.Value)
            Else
                pms(11) = New CmdParameter("@idFechaCorte ", idFechaCorte)
            End If

            ' Returns the number of rows the UPDATE changed, or -1 on any exception. Finally
            ' closes the connection on both paths.
            Return db.ExecuteNonQuery(s_sql, CommandType.Text, pms)
        Catch ex As Exception
            Return -1
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Consultar los datos del texto de la carta de auditoria
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <param name="idCarta">Carta</param>
    ''' <returns>Dataset de Carta de Entrega</returns>
    ''' <remarks></remarks>
    Public Function ConsultardatosTextoCarta(ByVal idMenu As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal NivelInforme As String, _
                                         ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer, Optional ByVal idCarta As String = "") As DataSet
        ' Reads the letter body: phrase ids, opening paragraph, objective text and reviewed
        ' period. idFraseCortesia and idFraseDespedida use the same column names that
        ' ConsultarFrasesdeCortesia and ConsultarFrasesdeDespedida filter by.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim CartaEntrega As DataSet
        Dim pms As CmdParameter()

        Dim s_sql As String _
                    = " " _
                    & " SELECT idFraseCortesia,parrafoInicial,objetivoevaluacionCI,idFraseDespedida, periodoRevisado " _
                    & " FROM CartadeEntrega " _
                    & " WHERE idCarta= isnull(@idCarta,idCarta) and  idMenu=@idMenu " _
                    & " AND idEmpresa=@idEmpresa " _
                    & " AND idEstudio=@idEstudio " _
                    & " AND NivelInforme=@NivelInforme "

        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        CartaEntrega = New DataSet

        'Arma los Parametros para la consulta
        ReDim pms(7)
        ' Same eight-parameter layout as the other single-section readers, so a change to the key
        ' handling has to be made in each of them.
        If idCarta = "" Then
            pms(0) = New CmdParameter("@idCarta ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idCarta ", idCarta)
        End If
        pms(1) = New CmdParameter("@idMenu ", idMenu)
        pms(2) = New CmdParameter("@idEmpresa ", idEmpresa)
        pms(3) = New CmdParameter("@idEstudio ", idEstudio)
        pms(4) = New CmdParameter("@NivelInforme ", NivelInforme)
        If idSitioSeleccionado = 0 Then
            pms(5) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
        Else
            pms(5) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            pms(6) = New CmdParameter("@idEstudioArea ", DBNull.Value)
        Else
            pms(6) = New CmdParameter("@idEstudioArea ", idEstudioArea)
        End If
        If idFechaCorte = 0 Then
            pms(7) = New CmdParameter("@idFechaCorte ", DBNull.Value)
        Else
            pms(7) = New CmdParameter("@idFechaCorte ", idFechaCorte)
        End If

        db.ExecuteQuery(CartaEntrega, s_sql, CommandType.Text, pms)
        Return CartaEntrega
    End Function

    ''' <summary>
    ''' Guardar el Texto de la carta de auditoria
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idFraseCortesia">Frase de Cortesia</param>
    ''' <param name="parrafoInicial">Parrafo Inicial</param>
    ''' <param name="objetivoevaluacionCI">Objetivo de La Evaluacion Control Interno</param>
    ''' <param name="idFraseDespedida">Frase de Despedida</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <returns>Cantidad de filas afectadas</returns>
    ''' <remarks></remarks>
    Public Function GuardarTextoCartaAuditoriaControlInterno(ByVal idMenu As String, ByVal idFraseCortesia As Integer, _
                                         ByVal parrafoInicial As String, ByVal objetivoevaluacionCI As String, _
                                         ByVal idFraseDespedida As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal PeriodoRevisado As String, ByVal NivelInforme As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer) As Integer
        ' Updates the body fields of existing letters only, using the same key and the same
        ' zero-means-unfiltered rule as the other updates. With no matching row it changes nothing
        ' and inserts nothing.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim s_sql As String _
            = " UPDATE CartadeEntrega " _
            & " SET idFraseCortesia = @idFraseCortesia " _
            & " ,parrafoInicial = @parrafoInicial " _
            & " ,objetivoevaluacionCI = @objetivoevaluacionCI " _
            & " ,idFraseDespedida = @idFraseDespedida " _
            & " ,periodoRevisado= @periodorevisado " _
            & " WHERE idMenu = @idMenu " _
            & " AND idEmpresa=@idEmpresa " _
            & " AND idEstudio=@idEstudio " _
            & " AND NivelInforme=@NivelInforme "
        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        Try
            Dim pms As CmdParameter()
            ReDim pms(11)
            pms(0) = New CmdParameter("@idMenu ", idMenu)
            ' The phrase ids are stored as given, including 0. Nothing here checks that a phrase
            ' with that id exists.
            pms(1) = New CmdParameter("@idFraseCortesia", idFraseCortesia)
            pms(2) = New CmdParameter("@parrafoInicial", parrafoInicial)
            pms(3) = New CmdParameter("@objetivoevaluacionCI", objetivoevaluacionCI)
            pms(4) = New CmdParameter("@idFraseDespedida", idFraseDespedida)
            pms(5) = New CmdParameter("@idEmpresa ", idEmpresa)
            pms(6) = New CmdParameter("@idEstudio ", idEstudio)
            pms(7) = New CmdParameter("@periodorevisado ", PeriodoRevisado)
            pms(8) = New CmdParameter("@NivelInforme ", NivelInforme)
            If idSitioSeleccionado = 0 Then
                pms(9) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
            Else
                pms(9) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
            End If
            If idEstudioArea = 0 Then
                pms(10) = New CmdParameter("@idEstudioArea ", DBNull.Value)
            Else
                pms(10) = New CmdParameter("@idEstudioArea ", idEstudioArea)
            End If
            If idFechaCorte = 0 Then
                pms(11) = New CmdParameter("@idFechaCorte ", DBNull.Value)
            Else
                pms(11) = New CmdParameter("@idFechaCorte ", idFechaCorte)
            End If

            ' Returns the number of rows changed, or -1 on any exception. Finally closes the
            ' connection on both paths.
            Return db.ExecuteNonQuery(s_sql, CommandType.Text, pms)
        Catch ex As Exception
            Return -1
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Guardar la validacion del informe de la carta de auditoria
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="ValidadorInforme">Validador Informe</param>
    ''' <param name="fechaValidacionInforme">Fecha de Validacion</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <returns>Cantidad de filas afectadas</returns>
    ''' <remarks></remarks>
    Public Function GuardarValidacionInformeCartaAuditoriaControlInterno(ByVal idMenu As String, ByVal ValidadorInforme As String, ByVal fechaValidacionInforme As Date, _
                                       ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal NivelInforme As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer) As Integer
        ' Records who validated the report and on which day. Like the other updates it needs an
        ' existing letter row and applies to every row matching the key when optional filters are
        ' zero.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim s_sql As String _
            = " UPDATE CartadeEntrega " _
            & " SET ValidadorInforme = @ValidadorInforme " _
            & " ,fechaValidacionInforme = @fechaValidacionInforme " _
            & " WHERE idMenu = @idMenu " _
            & " AND idEmpresa=@idEmpresa " _
            & " AND idEstudio=@idEstudio " _
            & " AND NivelInforme=@NivelInforme "
        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        Try
            Dim pms As CmdParameter()
            ReDim pms(8)
            ' Nine slots because only two fields are set: indexes 0 and 3 to 5 hold the key, 1 and
            ' 2 the new values, and 6 to 8 the optional filters.
            pms(0) = New CmdParameter("@idMenu ", idMenu)
            pms(1) = New CmdParameter("@ValidadorInforme", ValidadorInforme)
            ' Like fechaorigen, the validation date is rebuilt without its time part, so only the
            ' day is stored.
            pms(2) = New CmdParameter("@fechaValidacionInforme", _
                                      New Date(Year(fechaValidacionInforme), Month(fechaValidacionInforme), DateAndTime.Day(fechaValidacionInforme)))
            pms(3) = New CmdParameter("@idEmpresa ", idEmpresa)
            pms(4) = New CmdParameter("@idEstudio ", idEstudio)
            pms(5) = New CmdParameter("@NivelInforme ", NivelInforme)
            If idSitioSeleccionado = 0 Then
                pms(6) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
            Else
                pms(6) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
            End If
            If idEstudioArea = 0 Then
                pms(7) = New CmdParameter("@idEstudioArea ", DBNull.Value)
            Else
                pms(7) = New CmdParameter("@idEstudioArea ", idEstudioArea)
            End If
            If idFechaCorte = 0 Then
                pms(8) = New CmdParameter("@idFechaCorte ", DBNull.Value)
            Else
                pms(8) = New CmdParameter("@idFechaCorte ", idFechaCorte)
            End If

            Return db.ExecuteNonQuery(s_sql, CommandType.Text, pms)
        Catch ex As Exception
            Return -1
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Consultar la validacion del informe de la carta de auditoria
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="NivelInforme">Nivel de Informe</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idFechaCorte">Fecha de Corte</param>
    ''' <param name="idCarta">Carta</param>
    ''' <returns>Dataset de Carta de Entrega</returns>
    ''' <remarks></remarks>
    Public Function ConsultarValidacionInforme(ByVal idMenu As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal NivelInforme As String, _
                                       ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idFechaCorte As Integer, Optional ByVal idCarta As String = "") As DataSet

        ' isnull(fechaValidacionInforme,'') returns the type of its first argument. The empty
        ' string is converted to that type, so a letter never validated does not come back with
        ' NULL in this column.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim CartaEntrega As DataSet
        Dim pms As CmdParameter()

        Dim s_sql As String = "" _
                        & " SELECT idMenu, idCarta, ValidadorInforme  as ValidadorInforme,isnull(fechaValidacionInforme ,'') as fechaValidacionInforme " _
                        & " FROM CartadeEntrega " _
                        & " WHERE idCarta= isnull(@idCarta,idCarta) and  idMenu=@idMenu " _
                        & " AND idEmpresa=@idEmpresa " _
                        & " AND idEstudio=@idEstudio " _
                        & " AND NivelInforme=@NivelInforme "

        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If
        If idFechaCorte <> 0 Then
            s_sql = s_sql & " AND idFechaCorte=@idFechaCorte "
        End If

        ' Parameter layout and filter rules match ConsultardatosTextoCarta, so the same key finds
        ' the same rows in both.
        CartaEntrega = New DataSet
        'Arma los Parametros para la consulta
        ReDim pms(7)
        If idCarta = "" Then
            pms(0) = New CmdParameter("@idCarta ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idCarta ", idCarta)
        End If
        pms(1) = New CmdParameter("@idMenu ", idMenu)
        pms(2) = New CmdParameter("@idEmpresa ", idEmpresa)
        pms(3) = New CmdParameter("@idEstudio ", idEstudio)
        pms(4) = New CmdParameter("@NivelInforme ", NivelInforme)
        If idSitioSeleccionado = 0 Then
            pms(5) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
        Else
            pms(5) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            pms(6) = New CmdParameter("@idEstudioArea ", DBNull.Value)
        Else
            pms(6) = New CmdParameter("@idEstudioArea ", idEstudioArea)
        End If
        If idFechaCorte = 0 Then
            pms(7) = New CmdParameter("@idFechaCorte ", DBNull.Value)
        Else
            pms(7) = New CmdParameter("@idFechaCorte ", idFechaCorte)
        End If

        db.ExecuteQuery(CartaEntrega, s_sql, CommandType.Text, pms)
        Return CartaEntrega
    End Function

    ''' <summary>
    ''' Consultar los datos generales de la carta de entrega
    ''' </summary>
    ''' <param name="idMenu">Menu</param>
    ''' <param name="idEmpresa">Empresa</param>
    ''' <param name="idEstudio">Estudio</param>
    ''' <param name="idSitioSeleccionado">Sitio Seleccionado</param>
    ''' <param name="idEstudioArea">Estudio del Area</param>
    ''' <param name="idNivelInforme">Nivel de Informe</param>
    ''' <param name="idCarta">Carta</param>
    ''' <returns>Dataset de Carta de Entrega</returns>
    ''' <remarks></remarks>
    Public Function ConsultardatosGeneralCartaEntrega(ByVal idMenu As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, _
                                         ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal idNivelInforme As String, _
                                         Optional ByVal idCarta As String = "") As DataSet

        ' Returns every stored letter column in one row set. Unlike the other readers,
        ' NivelInforme is optional here and there is no idFechaCorte filter. Letters of every
        ' cut-off always match, and letters of every level match when no level is given.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim CartaEntrega As DataSet
        Dim pms As CmdParameter()

        Dim s_sql As String = "" _
                        & "  SELECT idMenu, idCarta, ciudadorigen, fechaorigen, nombreRemitente, idCargo " _
                        & " ,para, idFuncionario, idCargoDestinatario, ciudadDestino, estadoInforme " _
                        & " ,idFraseCortesia,parrafoInicial,objetivoevaluacionCI,idFraseDespedida   " _
                        & " ,idEmpresa,idEstudio,periodoRevisado " _
                        & " ,ValidadorInforme,fechaValidacionInforme,GrupoAuditor " _
                        & " FROM CartadeEntrega " _
                        & " WHERE idCarta= isnull(@idCarta,idCarta) and  idMenu=@idMenu " _
                        & " AND idEmpresa=@idEmpresa " _
                        & " AND idEstudio=@idEstudio "

        ' An empty idNivelInforme leaves the level unfiltered. Otherwise @idNivelInforme must
        ' match NivelInforme exactly.
        If idNivelInforme <> "" Then
            s_sql = s_sql & " AND NivelInforme= @idNivelInforme"
        End If

        If idSitioSeleccionado <> 0 Then
            s_sql = s_sql & " AND idSitioSeleccionado=@idSitioSeleccionado "
        End If
        If idEstudioArea <> 0 Then
            s_sql = s_sql & " AND idEstudioArea=@idEstudioArea "
        End If

        CartaEntrega = New DataSet
        'Arma los Parametros para la consulta
        ReDim pms(6)
        ' Seven parameters, with the level last at index 6, unlike the other readers where
        ' NivelInforme sits at index 4.
        If idCarta = "" Then
            pms(0) = New CmdParameter("@idCarta ", DBNull.Value)
        Else
            pms(0) = New CmdParameter("@idCarta ", idCarta)
        End If
        pms(1) = New CmdParameter("@idMenu ", idMenu)
        pms(2) = New CmdParameter("@idEmpresa ", idEmpresa)
        pms(3) = New CmdParameter("@idEstudio ", idEstudio)
        If idSitioSeleccionado = 0 Then
            pms(4) = New CmdParameter("@idSitioSeleccionado ", DBNull.Value)
        Else
            pms(4) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        End If
        If idEstudioArea = 0 Then
            pms(5) = New CmdParameter("@idEstudioArea ", DBNull.Value)
        Else
            pms(5) = New CmdParameter("@idEstudioArea ", idEstudioArea)
        End If
        If idNivelInforme = "" Then
            pms(6) = New CmdParameter("@idNivelInforme ", DBNull.Value)
        Else
            pms(6) = New CmdParameter("@idNivelInforme ", idNivelInforme)
        End If

        ' Returns the filled DataSet without closing the connection here; as in the other readers,
        ' an exception is not caught.
        db.ExecuteQuery(CartaEntrega, s_sql, CommandType.Text, pms)
        Return CartaEntrega
    End Function

#End Region

#End Region

End Class

End Namespace
