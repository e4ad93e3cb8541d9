' Reads and writes audit sites (rows of Sitio) and their checklist selections (rows of
' SitioCheckList) for a given study and stage, and keeps AreasConOficinasPruebas in step. Every
' method gets its own IDataBase from AccesoDatos.LocalizadorAccesoDatos, builds a parameterized
' SQL text, and runs it with ExecuteNonQuery (row count), ExecuteScalar (one value) or
' ExecuteQuery (filling a new DataSet). Optional string filters follow one pattern: an empty
' string is sent as DBNull, and the SQL's isnull(@param, column) then compares the column with
' itself so the filter matches any value. A site becomes "selected" when a SitioCheckList row
' points to it, and a checklist state of 'T' decides which selections the "EnEstadoTerminado"
' queries return. The two multi-step deletes run a fixed sequence of audDaoAjusteE7 calls between
' BeginTran and CommitTran, and roll back and rethrow if any step fails.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsSitio
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.DsSitiosCheckList

Namespace audEjecutarAuditoria
''' <summary>
''' Declares no fields, so calls share no state in this class; each method repeats the locator
''' lookup, and only the two transactional deletes hold a transaction open across several calls.
''' </summary>
Public Class DaoSitio

#Region "Funciones Nuevas"


    ''' <summary>
    ''' Sets the checklist state of one selection row, found by idSitioSeleccionado rather than by
    ''' idSitio, and returns how many rows changed, which is 0 when no row has that id. Writing 'T'
    ''' here is what makes the row visible to the queries below that filter on
    ''' EstadoRespondidoCheck='T'.
    ''' </summary>
    Public Function ActualizaEstadoSitio(ByVal idSitioSeleccionado As Integer, ByVal Estado As String) As Integer
        Dim db As AccesoDatos.IDataBase
        ' ObtenerServicio hands back the IDataBase registered under the DataBase key; every method
        ' repeats this lookup instead of keeping a reference between calls.
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter
        Dim rows As Integer
        query = "UPDATE SitioCheckList SET EstadoRespondidoCheck = @Estado WHERE idSitioSeleccionado = @idSitioSeleccionado "
        ' ReDim takes the upper bound, so parameters(1) creates the two slots 0 and 1, one for
        ' each @ name in the text; every slot is filled before the call.
        ReDim parameters(1)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        parameters(1) = New AccesoDatos.CmdParameter("@Estado", Estado)
        ' ExecuteNonQuery returns the affected row count, which the method passes back unchanged.
        rows = db.ExecuteNonQuery(query, CommandType.Text, parameters)
        Return rows
    End Function
    ''' <summary>
    ''' Lists only selected sites whose checklist is in state 'T', with the same columns as
    ''' ConsultarSitioSeleccionadosCheckList except selHallazgo. An optional area narrows the list
    ''' and an optional user narrows it to that user's regions.
    ''' </summary>
    Public Function ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "", Optional ByVal idUsuario As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        ' Only selected sites appear, because of the INNER JOIN to SitioCheckList, and only those
        ' whose checklist state is 'T'. Here seleccionado always equals idSitio, and a site shows
        ' once per SitioCheckList row. An empty idArea is sent as NULL, so isnull(@idArea,
        ' Sitio.idArea) compares the column with itself and every area matches. Example
        ' nombresitio: site 15 in area "Ventas" with office "Centro" and zone "Norte" gives
        ' "15-Ventas-Centro-Norte". Without an office, '-'+NULL is NULL under SQL Server's
        ' default null concatenation and drops out, giving "15-Ventas-Norte". Without a zone it
        ' gives "15-Ventas-Centro".
        query = "SELECT Sitio.idSitio,SitioCheckList.idSitioSeleccionado, " & _
                   "  Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                   " Oficina.idOficina, Oficina.nombreOficina, " & _
                   " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                   " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                   " ,1 as SitioConArea " & _
                   " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                   " FROM Sitio " & _
                   " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                   " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                   " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                   " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                   " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                   " WHERE Sitio.idEstudio = @idEstudio " & _
                   " AND Sitio.idEtapa=@idEtapa " & _
                   " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) " & _
                   " AND SitioCheckList.EstadoRespondidoCheck='T' "
        ' With a user given, a site passes only when its idZona is one of the idRegional values
        ' linked to that user for this study and stage through AuditoresRegionalesporestudio and
        ' estudioRegional. For example, a user tied to regionals 3 and 8 sees sites in zones 3 and
        ' 8 only. A site with no zone drops out, because NULL IN (...) is never true.
        If idUsuario <> "" Then
            query = query & "  AND Sitio.idZona IN ( " & _
                            " 	SELECT DISTINCT idRegional " & _
                            " 	FROM AuditoresRegionalesporestudio AR " & _
                            " 	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional " & _
                            " 	WHERE idEstudio= @idEstudio " & _
                            " 	AND idEtapa= @idEtapa " & _
                            " 	AND idUsuario= @idUsuario " & _
                            " ) " & _
                            " AND SitioCheckList.EstadoRespondidoCheck='T' "
        End If

        dataset = New DataSet
        ' All four slots are always filled. When no user is given, the user clause is absent and
        ' the NULL @idUsuario simply goes unused.
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If
        If idUsuario = "" Then
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", DBNull.Value)
        Else
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", idUsuario)
        End If

        ' ExecuteQuery fills the DataSet created above, and that same instance is returned.
        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function
    ''' <summary>
    ''' Inserts one site and returns its new idSitio. The INSERT and SELECT SCOPE_IDENTITY() go in
    ''' one batch, so ExecuteScalar reads the identity produced by this insert in this scope and not
    ''' one produced by a trigger or another session.
    ''' </summary>
    Public Function AgregaSitio(ByVal fila As tblSitioRow) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim idSitio As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "  INSERT INTO Sitio " & _
               "(idArea, idZona, idOficina, idEtapa, idEstudio, idEstudioArea) " & _
                 " VALUES (@idArea, @idZona, @idOficina,@idEtapa,@idEstudio,@idEstudioArea) " & _
                 " SELECT SCOPE_IDENTITY(); "

        ReDim parameters(5)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudioArea", fila.idEstudioArea)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", fila.idArea)
        ' A zone or office of 0 means "none" and is stored as NULL. The list queries then get NULL
        ' from their LEFT JOINs, nombresitio leaves that part out, and the IS NULL branches of
        ' ConsultaSitioRepetido can find the row. For example, idZona 0 with idOficina 4 is stored
        ' as (NULL, 4).
        parameters(2) = New AccesoDatos.CmdParameter("@idZona", IIf(fila.idZona = 0, DBNull.Value, fila.idZona))
        parameters(3) = New AccesoDatos.CmdParameter("@idOficina", IIf(fila.idOficina = 0, DBNull.Value, fila.idOficina))
        parameters(4) = New AccesoDatos.CmdParameter("@idEtapa", fila.idEtapa)
        parameters(5) = New AccesoDatos.CmdParameter("@idEstudio", fila.idEstudio)

        ' ExecuteScalar returns an Object holding the numeric identity, which is converted
        ' implicitly to Integer on assignment.
        idSitio = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return idSitio
    End Function
    ''' <summary>
    ''' Changes only the zone and office. The rows are chosen by study, study-area, area and stage,
    ''' not by idSitio, so every site that shares those four values gets the same new zone and
    ''' office. The return value counts them: two sites for area 12 in the same stage give 2.
    ''' </summary>
    Public Function ActualizaSitio(ByVal Fila As tblSitioRow) As Integer
        Dim db As AccesoDatos.IDataBase
        Dim rows As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        query = "UPDATE Sitio " & _
                  "SET idZona = @idZona, " & _
                   "idOficina = @idOficina " & _
                  "WHERE idEstudio = @idEstudio " & _
                  "AND idEstudioArea = @idEstudioArea " & _
                  "AND idArea = @idArea " & _
                  "AND idEtapa = @idEtapa"
        ReDim parameters(5)

        parameters(0) = New AccesoDatos.CmdParameter("@idEstudioArea", Fila.idEstudioArea)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", Fila.idArea)
        ' The same zero-to-NULL rule as in AgregaSitio applies, so passing 0 clears the zone or
        ' office instead of storing 0.
        parameters(2) = New AccesoDatos.CmdParameter("@idZona", IIf(Fila.idZona = 0, DBNull.Value, Fila.idZona))
        parameters(3) = New AccesoDatos.CmdParameter("@idOficina", IIf(Fila.idOficina = 0, DBNull.Value, Fila.idOficina))
        parameters(4) = New AccesoDatos.CmdParameter("@idEtapa", Fila.idEtapa)
        parameters(5) = New AccesoDatos.CmdParameter("@idEstudio", Fila.idEstudio)

        rows = db.ExecuteNonQuery(query, CommandType.Text, parameters)

        Return rows
    End Function
    ''' <summary>
    ''' Adds one row to AreasConOficinasPruebas keyed by area, study-area, study and stage. It is
    ''' the counterpart of the two deletes below, which remove the same key.
    ''' </summary>
    Public Function AgregaAreasConOficina(ByVal idArea As Integer, ByVal idEstudioArea As Integer, ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer

        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim idSitio As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        query = "INSERT INTO AreasConOficinasPruebas (idArea, idEstudioArea, idEstudio, idEtapa) " & _
                 "VALUES ( @idArea, @idEstudioArea,@idEstudio,@idEtapa) "
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudioArea", idEstudioArea)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        parameters(3) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)

        idSitio = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return idSitio

    End Function
    ''' <summary>
    ''' Removes every AreasConOficinasPruebas row with the four key values, whatever sites still
    ''' exist. EliminaAreasSinDebilidadConOficina is the conditional form.
    ''' </summary>
    Public Function EliminaAreasConOficina(ByVal idArea As Integer, ByVal idEstudioArea As Integer, ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim idSitio As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        query = "DELETE " & _
                 "FROM AreasConOficinasPruebas " & _
                 " WHERE idArea=@idArea and " & _
                 " idEstudioArea=@idEstudioArea and idEstudio=@idEstudio and idEtapa=@idEtapa "
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudioArea", idEstudioArea)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        parameters(3) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)

        idSitio = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return idSitio
    End Function


    ''' <summary>
    ''' Removes the area's AreasConOficinasPruebas row only when no Sitio row with the same study,
    ''' stage, area and study-area has a NULL idSitioDebilidad. For example, while area 12 still has
    ''' one plain site, nothing is deleted; once that site is gone, the row goes.
    ''' </summary>
    Public Function EliminaAreasSinDebilidadConOficina(ByVal idArea As Integer, ByVal idEstudioArea As Integer, ByVal idEtapa As String, ByVal idEstudio As Integer) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim idSitio As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        query = "DELETE FROM AreasConOficinasPruebas " & _
                "WHERE idArea = @idArea " & _
                "AND idEstudioArea = @idEstudioArea " & _
                "AND idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND NOT EXISTS (SELECT 1 FROM Sitio " & _
                                 "WHERE idEstudio = AreasConOficinasPruebas.idEstudio " & _
                                 "AND idEtapa = AreasConOficinasPruebas.idEtapa " & _
                                 "AND idArea = AreasConOficinasPruebas.idArea " & _
                                 "AND idEstudioArea = AreasConOficinasPruebas.idEstudioArea " & _
                                 "AND idSitioDebilidad IS NULL) "
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudioArea", idEstudioArea)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        parameters(3) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)

        idSitio = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return idSitio
    End Function

    ''' <summary>
    ''' Returns plain sites (idSitioDebilidad NULL) of one area, study and stage, optionally
    ''' narrowed to one office.
    ''' </summary>
    Public Function ConsultarSitioPoridAreayEstudio(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idEtapa As String, Optional ByVal idOficina As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT idSitio, idArea, idZona, idOficina, idEtapa, " & _
                "idEstudio, idEstudioArea, idSitioDebilidad " & _
                " FROM sitio  WHERE idArea=@idArea  AND idEstudio = @idEstudio" & _
                " AND idEtapa = @idEtapa  AND idSitioDebilidad IS NULL "

        ' The office clause is added only for a non-empty idOficina, so inside it @idOficina is
        ' never NULL and the isnull fallback never applies. With an empty idOficina the clause is
        ' absent, and sites with any office or none match.
        If idOficina <> "" Then
            query &= " AND idOficina= isnull(@idOficina,idOficina) "
        End If

        dataset = New DataSet
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)

        ' The @idOficina slot is filled in both cases, so the four-slot array is complete even
        ' when the text does not use the name.
        If idOficina = "" Then
            parameters(3) = New AccesoDatos.CmdParameter("@idOficina", DBNull.Value)
        Else
            parameters(3) = New AccesoDatos.CmdParameter("@idOficina", idOficina)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function
    ''' <summary>
    ''' Deletes one Sitio row by key alone. There is no transaction and no removal of related
    ''' records, and the row count is read but not returned. The overload below removes related
    ''' records first.
    ''' </summary>
    Public Sub EliminaSitio(ByVal idSitio As Integer)
        Dim db As AccesoDatos.IDataBase
        Dim rows As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        query = "DELETE FROM Sitio " & _
                 "WHERE idSitio = @idSitio "
        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitio", idSitio)

        rows = db.ExecuteNonQuery(query, CommandType.Text, parameters)

    End Sub

    ''' <summary>
    ''' Deletes the study's sites whose idsitioDebilidad is set but missing from sitiosDebilidad.
    ''' Sites with a NULL idsitioDebilidad are kept, because NULL NOT IN (...) is unknown and not
    ''' true. If sitiosDebilidad holds a NULL idsitioDebilidad, NOT IN yields unknown for every row
    ''' and nothing is deleted.
    ''' </summary>
    Public Sub BorrarSitiosNoDebilidad(ByVal idEstudio As Integer)
        Dim db As AccesoDatos.IDataBase
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        query = "  DELETE  " & _
                 " FROM sitio " & _
                 " WHERE idEstudio= @idEstudio " & _
                 " AND idsitioDebilidad NOT IN ( " & _
                 " 	SELECT idsitioDebilidad " & _
                 " 	FROM sitiosDebilidad " & _
                 " ) "
        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        db.ExecuteNonQuery(query, CommandType.Text, parameters)
    End Sub

    ''' <summary>
    ''' Removes a site together with its findings, compliance evaluations, non-conformities,
    ''' substantive answers and checklist selection, all inside one transaction opened on the
    ''' IDataBase fetched here.
    ''' </summary>
    Public Sub EliminaSitio(ByVal idEstudio As Integer, idSitio As Integer)

        Dim db As AccesoDatos.IDataBase
        Dim daoSitio As audEtapaSiete.audDaoAjusteE7

        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        daoSitio = New audEtapaSiete.audDaoAjusteE7
        ' BeginTran runs before Try, so a failure to open the transaction propagates without a
        ' rollback call.
        db.BeginTran()
        Try

            ' The steps run from the records tied to the selection through the selection itself
            ' and end with the site row; any new delete belongs before EliminaSitioSitio so the
            ' site row stays last.
            daoSitio.EliminaSitioHallazgo(idEstudio, idSitio)
            daoSitio.EliminaSitioEvaluacionCumplimiento(idEstudio, idSitio)
            daoSitio.EliminaSitioNoConformidad(idEstudio, idSitio)
            daoSitio.EliminaSitioRespuestaSustantiva(idEstudio, idSitio)
            daoSitio.EliminaSitioSitioSeleccionado(idEstudio, idSitio)
            daoSitio.EliminaSitioSitio(idEstudio, idSitio)
            ' Commit happens only after all six calls have returned without an exception.
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            ' A bare Throw rethrows the original exception with its stack trace after the
            ' rollback, so callers see the failing step's error.
            Throw

        End Try
    End Sub
    ''' <summary>
    ''' Lists every site of the study and stage, optionally of one area, selected or not. The LEFT
    ''' JOIN to SitioCheckList makes seleccionado 0 for unselected sites and the site's own idSitio
    ''' for selected ones, so site 15 gives 15. A site with several checklist rows appears once per
    ''' row. The INNER JOIN to EstudioArea contributes no columns but drops sites whose
    ''' idEstudioArea has no match.
    ''' </summary>
    Public Function ConsultarSitio(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT Sitio.idSitio, " & _
                " Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) "

        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        ' An empty idArea goes as NULL, so isnull(@idArea, Sitio.idArea) matches every area. Any
        ' other text is compared with Sitio.idArea by the server.
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function


    ''' <summary>
    ''' Same result as ConsultarSitio, limited to sites with a NULL idSitioDebilidad. Together with
    ''' ConsultarSitioEtapa7ConDebilidadEtapa6 it splits ConsultarSitio's rows into two disjoint
    ''' sets.
    ''' </summary>
    Public Function ConsultarSitioEtapa7sinDebilidadEtapa6(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT Sitio.idSitio, " & _
                " Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) " & _
                " AND Sitio.idSitioDebilidad is NULL"


        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' The complement of ConsultarSitioEtapa7sinDebilidadEtapa6: only sites whose idSitioDebilidad
    ''' is set, with the same columns and filters.
    ''' </summary>
    Public Function ConsultarSitioEtapa7ConDebilidadEtapa6(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT Sitio.idSitio, " & _
                " Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) " & _
                " AND Sitio.idSitioDebilidad is Not NULL"


        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function


    ''' <summary>
    ''' Runs SQL text identical to ConsultarSitio's. The two are separate strings, so editing one
    ''' leaves the other as it was.
    ''' </summary>
    Public Function ConsultarSitioImprimir(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT Sitio.idSitio, " & _
                " Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) "


        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function


    ''' <summary>
    ''' Lists selected sites in any checklist state. The INNER JOIN to SitioCheckList drops
    ''' unselected sites and repeats a site once per checklist row, and selHallazgo is always an
    ''' empty string.
    ''' </summary>
    Public Function ConsultarSitioSeleccionadosCheckList(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "", Optional ByVal idUsuario As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        query = "SELECT Sitio.idSitio,SitioCheckList.idSitioSeleccionado, " & _
                " Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " , '' as selHallazgo" & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) "
        ' The user filter here is the same regional-zone rule as in
        ' ConsultarSitioSeleccionadosCheckListEnEstadoTerminado, without the extra state
        ' condition.
        If idUsuario <> "" Then
            query = query & "  AND Sitio.idZona IN ( " & _
                            " 	SELECT DISTINCT idRegional " & _
                            " 	FROM AuditoresRegionalesporestudio AR " & _
                            " 	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional " & _
                            " 	WHERE idEstudio= @idEstudio " & _
                            " 	AND idEtapa= @idEtapa " & _
                            " 	AND idUsuario= @idUsuario " & _
                            " ) "
        End If

        dataset = New DataSet
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If
        If idUsuario = "" Then
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", DBNull.Value)
        Else
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", idUsuario)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Despite its name, idSitio is compared with SitioCheckList.idSitioSeleccionado, not with
    ''' Sitio.idSitio. For example, "42" returns the site whose checklist row has
    ''' idSitioSeleccionado 42, and an empty value returns every selection of the study and stage.
    ''' The label column is aliased nombreSitio here.
    ''' </summary>
    Public Function ConsultarSitioSeleccionadoCheckListPorSitio(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idSitio As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        query = "SELECT Sitio.idSitio, SitioCheckList.idSitioSeleccionado, " & _
                "Sitio.idArea, AreaOrganizacional.nombreArea, " & _
                "Oficina.idOficina, Oficina.nombreOficina, " & _
                "ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                "(Cast(Sitio.idSitio AS VarChar(50)) + '-' + AreaOrganizacional.nombreArea + IsNull('-' + Oficina.nombreOficina, '') + " & _
                "IsNull('-' + ZonaGeografica.nombreZona, '')) AS nombreSitio, 1 AS SitioConArea, IsNull(SitioCheckList.idSitio, 0) AS seleccionado " & _
                "FROM Sitio INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea INNER JOIN EstudioArea ON " & _
                "Sitio.idEstudioArea = EstudioArea.idEstudioArea INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio LEFT JOIN ZonaGeografica ON " & _
                "Sitio.idZona = ZonaGeografica.idZona LEFT JOIN Oficina ON " & _
                "Sitio.idOficina = Oficina.idOficina " & _
                "WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = @idEtapa AND " & _
                "SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) "

        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        ' IIf evaluates both branches and returns an Object. Both branches are plain values, so an
        ' empty string becomes DBNull and anything else goes as the text given.
        parameters(2) = New AccesoDatos.CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function


    ''' <summary>
    ''' Función usada para obtener los sitios elegidos dentro de checklist, que tengan hallazgos, para ser
    ''' evaluados en estado terminado
    ''' </summary>
    Public Function ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "", Optional ByVal idUsuario As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        ' On top of the 'T' state, the selection must appear in HallazgosAuditoria for the same
        ' study with idMenu equal to the stage code, so only selections with at least one finding
        ' in this stage are listed. DISTINCT in the subquery does not change which rows match.
        query = "SELECT Sitio.idSitio,SitioCheckList.idSitioSeleccionado, " & _
                "  Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " , '' as selHallazgo " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) " & _
                " AND SitioCheckList.idSitioSeleccionado IN " & _
                " ( " & _
                "    SELECT DISTINCT idSitioSeleccionado " & _
                "    FROM HallazgosAuditoria " & _
                "    WHERE idMenu=@idEtapa" & _
                "    AND idEstudio=@idEstudio " & _
                " ) " & _
                " AND SitioCheckList.EstadoRespondidoCheck='T' "
        ' Adds the regional-zone filter when a user is given. Its repeated state condition matches
        ' the one already in the base text, so the result is the same as with a single condition.
        If idUsuario <> "" Then
            query = query & "  AND Sitio.idZona IN ( " & _
                            " 	SELECT DISTINCT idRegional " & _
                            " 	FROM AuditoresRegionalesporestudio AR " & _
                            " 	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional " & _
                            " 	WHERE idEstudio= @idEstudio " & _
                            " 	AND idEtapa= @idEtapa " & _
                            " 	AND idUsuario= @idUsuario " & _
                            " ) " & _
                            " AND SitioCheckList.EstadoRespondidoCheck='T' "
        End If

        dataset = New DataSet
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If
        If idUsuario = "" Then
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", DBNull.Value)
        Else
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", idUsuario)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Función usada para obtener los sitios elegidos dentro de checklist, que tengan hallazgos, para ser
    ''' evaluados en estado en ejecución
    ''' </summary>
    Public Function ConsultarSitioSeleccionadosCheckListconHallazgos(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "", Optional ByVal idUsuario As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter


        ' Same as the "EnEstadoTerminado" variant above without the 'T' condition, so selections
        ' with findings are listed in any checklist state.
        query = "SELECT Sitio.idSitio,SitioCheckList.idSitioSeleccionado, " & _
                "  Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                " Oficina.idOficina, Oficina.nombreOficina, " & _
                " ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                " ,1 as SitioConArea " & _
                " ,isnull(SitioCheckList.idSitio,0) as seleccionado " & _
                " , '' as selHallazgo " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio " & _
                " AND Sitio.idEtapa=@idEtapa " & _
                " AND Sitio.idArea =isnull(@idArea,Sitio.idArea) " & _
                " AND SitioCheckList.idSitioSeleccionado IN " & _
                " ( " & _
                "    SELECT DISTINCT idSitioSeleccionado " & _
                "    FROM HallazgosAuditoria " & _
                "    WHERE idMenu=@idEtapa" & _
                "    AND idEstudio=@idEstudio " & _
                " ) "
        If idUsuario <> "" Then
            query = query & "  AND Sitio.idZona IN ( " & _
                            " 	SELECT DISTINCT idRegional " & _
                            " 	FROM AuditoresRegionalesporestudio AR " & _
                            " 	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional " & _
                            " 	WHERE idEstudio= @idEstudio " & _
                            " 	AND idEtapa= @idEtapa " & _
                            " 	AND idUsuario= @idUsuario " & _
                            " ) "
        End If

        dataset = New DataSet
        ReDim parameters(3)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        End If
        If idUsuario = "" Then
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", DBNull.Value)
        Else
            parameters(3) = New AccesoDatos.CmdParameter("@idUsuario", idUsuario)
        End If

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function
    ''' <summary>
    ''' Returns one row per site of the study and stage that uses the given office. An empty table
    ''' means the office is not used there. An empty idOficina goes as NULL, and since idOficina =
    ''' NULL is never true, it yields no rows.
    ''' </summary>
    Public Function ConsultarOficinasDePruebaPoridOficina(ByVal idEstudio As String, ByVal idEtapa As String, Optional ByVal idOficina As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "  SELECT idOficina " & _
                " FROM Sitio " & _
                " WHERE idOficina = @idOficina " & _
                " AND idEtapa = @idEtapa " & _
                " AND idEstudio = @idEstudio "

        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idOficina", IIf(idOficina = "", DBNull.Value, idOficina))
        parameters(1) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Same lookup as ConsultarOficinasDePruebaPoridOficina, ignoring sites whose idSitiodebilidad
    ''' is set.
    ''' </summary>
    Public Function ConsultarOficinasDePruebaPoridOficinaEtapa7(ByVal idEstudio As String, ByVal idEtapa As String, Optional ByVal idOficina As String = "") As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT idOficina " & _
                "FROM Sitio " & _
                "WHERE idOficina = @idOficina " & _
                "AND idEtapa = @idEtapa " & _
                "AND idEstudio = @idEstudio " & _
                "AND idSitiodebilidad IS NULL"

        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idOficina", IIf(idOficina = "", DBNull.Value, idOficina))
        parameters(1) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Selects a site for the checklist by inserting a SitioCheckList row and returns the new
    ''' idSitioSeleccionado, read with SCOPE_IDENTITY in the same batch. Only idSitio is written
    ''' here; the checklist state is set later through ActualizaEstadoSitio.
    ''' </summary>
    Public Function AgregaSitioSeleccionado(ByVal fila As DsSitiosCheckList.TblSitiosCheckListRow) As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim idSitioSeleccionado As Integer
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "INSERT INTO SitioCheckList (idSitio) " & _
                "VALUES ( @idSitio) " & _
                 "SELECT SCOPE_IDENTITY(); "

        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitio", fila.idSitio)

        idSitioSeleccionado = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return idSitioSeleccionado
    End Function
    ''' <summary>
    ''' Deletes by idSitio, not by idSitioSeleccionado, so every checklist row of that site goes and
    ''' the count can be above 1. Only fila.idSitio is read from the row.
    ''' </summary>
    Public Function EliminarSitioSeleccionado(ByVal fila As DsSitiosCheckList.TblSitiosCheckListRow) As Integer
        Dim filasModificadas As Integer
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "DELETE " & _
                "FROM SitioCheckList  " & _
                "WHERE idSitio= @idSitio "
        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitio", fila.idSitio)

        filasModificadas = db.ExecuteNonQuery(query, CommandType.Text, parameters)

        Return filasModificadas
    End Function
    ''' <summary>
    ''' Runs the first five steps of the transactional EliminaSitio without EliminaSitioSitio. The
    ''' selection and its records go, while the Sitio row stays and can be selected again.
    ''' </summary>
    Public Sub EliminaSitioElegido(ByVal idEstudio As Integer, idSitio As Integer)
        Dim db As AccesoDatos.IDataBase
        Dim daoSitio As audEtapaSiete.audDaoAjusteE7

        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        daoSitio = New audEtapaSiete.audDaoAjusteE7
        db.BeginTran()
        Try

            daoSitio.EliminaSitioHallazgo(idEstudio, idSitio)
            daoSitio.EliminaSitioEvaluacionCumplimiento(idEstudio, idSitio)
            daoSitio.EliminaSitioNoConformidad(idEstudio, idSitio)
            daoSitio.EliminaSitioRespuestaSustantiva(idEstudio, idSitio)
            daoSitio.EliminaSitioSitioSeleccionado(idEstudio, idSitio)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Lists the area's offices flagged creadaPorUsuario = 1, with their zone name or '' when the
    ''' zone is missing. conOficina comes from a subquery that does not refer to the Oficina row, so
    ''' every office of the area gets the same flag. It is 0 when the study has no site for the area
    ''' at the fixed stage code in the text, or that site's idOficina is NULL, and 1 otherwise.
    ''' </summary>
    Public Function ConsultarSitioConOficina(ByVal idEstudio As Integer, ByVal idArea As Integer) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT AreaOrganizacional.nombreArea, " & _
                "Oficina.idArea, " & _
                "Oficina.idZona, Oficina.idOficina, Oficina.nombreOficina, " & _
                "IsNull(ZonaGeografica.nombreZona, '') AS nombreZona, " & _
                "CASE WHEN " & _
                "(SELECT idOficina " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idArea = AreaOrganizacional.idArea " & _
                "AND idEtapa = '040407') IS NULL " & _
                "THEN 0 ELSE 1 END AS conOficina " & _
                "FROM AreaOrganizacional INNER JOIN Oficina " & _
                "ON Oficina.idArea = AreaOrganizacional.idArea LEFT JOIN ZonaGeografica " & _
                "ON ZonaGeografica.idZona = Oficina.idZona " & _
                "WHERE AreaOrganizacional.idArea = @idArea " & _
                "AND Oficina.creadaPorUsuario = 1"

        dataset = New DataSet
        ReDim parameters(1)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    Public Function ConsultarOficinaPorArea(ByVal idEstudio As String, ByVal idEtapa As String, ByVal idArea As String) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT * " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND idArea = IsNull(@idArea, idArea)"

        dataset = New DataSet
        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(2) = New AccesoDatos.CmdParameter("@idEtapa", IIf(idEtapa = "", DBNull.Value, idEtapa))

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Returns one row per checklist row of the site, so an empty table means the site is not
    ''' selected and more than one row means several selections.
    ''' </summary>
    Public Function ConsultarExistenciaSitioCheckListporidSitio(ByVal idSitio As Integer) As DataSet
        Dim dataset As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT idSitio  " & _
                 " FROM SitioCheckList " & _
                 " WHERE idSitio= @idSitio "

        dataset = New DataSet
        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitio", idSitio)
        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)
        Return dataset
    End Function

    ''' <summary>
    ''' The WHERE condition on a SitioCheckList column discards the NULL rows of the LEFT JOIN, so
    ''' only the site owning that selection comes back, with its idSitio and nombresitio label.
    ''' </summary>
    Public Function ConsultarSitioporIdSitioSeleccionado(ByVal idSitioSeleccionado As Integer) As DataSet
        Dim dataset As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = " SELECT Sitio.idSitio,  " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  " & _
                " FROM Sitio " & _
                " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
                " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea  " & _
                " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona  " & _
                " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
                " LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
                " WHERE SitioCheckList.idSitioSeleccionado=@idSitioSeleccionado "

        dataset = New DataSet
        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)
        Return dataset
    End Function
#End Region

    ''' <summary>
    ''' Lists duplicated plain sites of a study and stage through three UNION ALL branches. UNION
    ''' ALL keeps duplicates, so a row matched by two branches appears twice. For example, an
    ''' area-only site in an area with two area-only sites and one site with both zone and office is
    ''' returned by branches two and three.
    ''' </summary>
    Public Function ConsultaSitioRepetido(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        ' First branch: Str turns each id into fixed-width text, and equal triples give equal
        ' keys. A NULL zone or office makes the whole key NULL, so only sites with both set can
        ' match. Two sites with area 5, zone 2 and office 9 both return. Sites linked to a
        ' weakness count toward the duplicate total but are not returned.
        query = "SELECT * " & _
                "FROM Sitio " & _
                "WHERE Str(idArea) + '-' + Str(idZona) + '-' + Str(idOficina) " & _
                "IN (SELECT Str(idArea) + '-' + Str(idZona) + '-' + Str(idOficina) " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "GROUP BY idArea, idZona, idOficina " & _
                "HAVING COUNT(1) > 1 ) " & _
                "AND idSitioDebilidad IS NULL " & _
                "AND idEtapa = @idEtapa " & _
                "AND idEstudio = @idEstudio " & _
                "UNION ALL " & _
                "SELECT * " & _
                "FROM Sitio " & _
                "WHERE idArea IN " & _
                "(SELECT idArea " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND idZona IS NULL " & _
                "AND idOficina IS NULL " & _
                "GROUP BY idArea " & _
                "HAVING COUNT(1) > 1 ) " & _
                "AND idZona IS NULL " & _
                "AND idOficina IS NULL " & _
                "AND idSitioDebilidad IS NULL " & _
                "AND idEtapa = @idEtapa " & _
                "AND idEstudio = @idEstudio " & _
                "UNION ALL " & _
                "SELECT * " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND idZona IS NULL " & _
                "AND idOficina IS NULL " & _
                "AND idArea IN ( SELECT idArea " & _
                                "FROM Sitio " & _
                                "WHERE idEstudio = @idEstudio " & _
                                "AND idEtapa = @idEtapa " & _
                                "AND idZona IS NOT NULL " & _
                                "AND idOficina IS NOT NULL)"

        ReDim parameters(1)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        dataset = New DataSet

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function


    ''' <summary>
    ''' Returns sites of the study and stage in areas that hold more than one site. An empty
    ''' idSitioDebil goes as NULL, which keeps only rows whose idSitioDebilidad is set: a NULL row
    ''' compares -1 with NULL and fails. A value v keeps rows whose idSitioDebilidad equals v, and
    ''' "-1" keeps the rows where it is NULL.
    ''' </summary>
    Public Function ConsultaSitioAreaRepetida(ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal idSitioDebil As String) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT * " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND idArea IN " & _
                "(SELECT idArea " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "GROUP BY idArea " & _
                "HAVING Count(1) > 1 ) " & _
                "AND IsNull(idSitioDebilidad, -1) = IsNull(@idSitioDebil, idSitioDebilidad)"

        ReDim parameters(2)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        parameters(2) = New AccesoDatos.CmdParameter("@idSitioDebil", IIf(idSitioDebil = "", DBNull.Value, idSitioDebil))
        dataset = New DataSet

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Finds plain sites of one area matching a zone and office. For zone, an empty idZona goes as
    ''' NULL: IsNull(idZona,0)=0 accepts sites with no zone and idZona=idZona accepts the rest, so
    ''' any zone matches. With "7", both tests reduce to zone 7, so only zone 7 matches. "0" also
    ''' accepts sites with no zone. Office follows the same rule.
    ''' </summary>
    Public Function ConsultarSitioAreaZonaOficina(ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal idArea As Integer, ByVal idZona As String, ByVal idOficina As String) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT * " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio " & _
                "AND idEtapa = @idEtapa " & _
                "AND idArea = @idArea " & _
                "AND idSitioDebilidad IS NULL " & _
                "AND (IsNull(idZona, 0) = IsNull(@idZona, 0) OR " & _
                "idZona = IsNull(@idZona, idZona)) " & _
                "AND (IsNull(idOficina, 0) = IsNull(@idOficina, 0) OR " & _
                "idOficina = IsNull(@idOficina, idOficina)) "

        dataset = New DataSet
        ReDim parameters(4)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New AccesoDatos.CmdParameter("@idEtapa", idEtapa)
        parameters(2) = New AccesoDatos.CmdParameter("@idArea", idArea)
        parameters(3) = New AccesoDatos.CmdParameter("@idZona", IIf(idZona = "", DBNull.Value, idZona))
        parameters(4) = New AccesoDatos.CmdParameter("@idOficina", IIf(idOficina = "", DBNull.Value, idOficina))

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

    ''' <summary>
    ''' Counts the study's sites across all stages; any count above zero gives True, and a study
    ''' with no sites gives False.
    ''' </summary>
    Public Function HaySitio(ByVal idEstudio As Integer) As Boolean
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter
        Dim resultado As Integer

        query = "SELECT Count(1) " & _
                "FROM Sitio " & _
                "WHERE idEstudio = @idEstudio "

        ReDim parameters(0)
        parameters(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)

        ' ExecuteScalar returns the Count(1) value as an Object, which is converted implicitly to
        ' Integer.
        resultado = db.ExecuteScalar(query, CommandType.Text, parameters)

        Return resultado > 0
    End Function

    ''' <summary>
    ''' Returns Sitio columns for sites that have a checklist row. Both filters are optional and
    ''' become NULL when empty: empty idSitio with "42" looks up selection 42, and both empty lists
    ''' every selected site. A site appears once per matching checklist row, and sites never
    ''' selected never appear.
    ''' </summary>
    Public Function ConsultaSitioPorId(ByVal idSitio As String, ByVal idSitioSeleccionado As String) As DataSet
        Dim db As AccesoDatos.IDataBase
        db = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dataset As DataSet
        Dim query As String
        Dim parameters() As AccesoDatos.CmdParameter

        query = "SELECT Sitio.* " & _
                "FROM Sitio INNER JOIN SitioCheckList ON " & _
                "SitioCheckList.idSitio = Sitio.idSitio " & _
                "WHERE Sitio.idSitio = IsNull(@idSitio, Sitio.idSitio) " & _
                "AND SitioCheckList.idSitioSeleccionado = " & _
                "IsNull(@idSitioSeleccionado, SitioCheckList.idSitioSeleccionado)"

        ReDim parameters(1)
        parameters(0) = New AccesoDatos.CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        parameters(1) = New AccesoDatos.CmdParameter("@idSitioSeleccionado", IIf(idSitioSeleccionado = "", DBNull.Value, idSitioSeleccionado))
        dataset = New DataSet

        db.ExecuteQuery(dataset, query, CommandType.Text, parameters)

        Return dataset
    End Function

End Class
End Namespace
