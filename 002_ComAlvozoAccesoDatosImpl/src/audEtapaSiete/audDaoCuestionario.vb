Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEtapaSiete
''' <summary>
''' Data access for the substantive-test questionnaire. Every query is limited to the stage literal
''' '040407' on Sitio, and on reasons and evaluations where they are joined. That literal must stay
''' identical across all methods, or the sets they read and write stop lining up.
''' </summary>
Public Class audDaoCuestionario

    ''' <summary>
    ''' Returns the grid of selected technique and critical figure pairs for a study, crossed with
    ''' the stage's sites and optionally narrowed to a list of sites. The values in Sitios are
    ''' matched against Sitio.idSitio. The site strings taken by Respuesta and the later methods are
    ''' matched against SitioCheckList.idSitioSeleccionado instead, so the two kinds of id must not
    ''' be mixed. Sites without an office or zone still appear, with NULL names, because those two
    ''' joins are outer joins. A site whose area row is missing drops out through the inner join to
    ''' AreaOrganizacional.
    ''' </summary>
    Public Function SitioPrueba(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, _
                                    Optional ByVal Sitios As String = "") As DataSet


        ' Each method obtains its own IDataBase from the locator and holds no state between calls.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Sitio is joined to the study alone, so every site at the stage pairs with every selected
        ' technique-figure pair. For example, 3 sites and 4 pairs give 12 rows. No answers are
        ' joined, and with no ORDER BY the row order is not fixed.
        Dim sql As String = "SELECT TecnicaAuditoria.id, TecnicaAuditoria.nombre, " & _
                            "CifrasCriticas.idCifra, CifrasCriticas.descripcion, CifrasCriticas.tipoDato, " & _
                            "Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idOficina, Oficina.nombreOficina, " & _
                            "Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idSitio " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' "

        ' Sitios is a comma-separated list such as "12, 15". It becomes "IN (@idSitio0,
        ' @idSitio1)" with the values "12" and "15" after Trim. Split keeps empty pieces, so "12,"
        ' yields a second parameter holding an empty string. An empty Sitios adds no IN clause and
        ' returns every site at the stage.
        Dim listaSitios() As String = New String() {}
        ' The parameter names are built from the index only; the site values are never written
        ' into the SQL text.
        If Sitios <> "" Then
            ' The raw pieces stay untrimmed in listaSitios, and trimming happens only when the
            ' values are bound further down. The name loop and the binding loop both walk this
            ' same array by index, so the name @idSitio1 always pairs with the second piece.
            ' Splitting a non-empty string yields at least one piece, so this branch always adds
            ' at least one name and the IN list is never empty.
            listaSitios = Sitios.Split(","c)
            ' nombres is declared with upper bound Length - 1, giving exactly one slot per piece.
            ' For "12, 15" that is two slots, indexes 0 and 1.
            Dim nombres(listaSitios.Length - 1) As String
            For i As Integer = 0 To listaSitios.Length - 1
                ' Concatenating the Integer i converts it to text, so index 0 gives @idSitio0 and
                ' index 10 gives @idSitio10. The names stay distinct for any number of pieces, and
                ' they match the names built in the binding loop only because both use the same
                ' prefix and the same index.
                nombres(i) = "@idSitio" & i
            Next
            ' The base text ends in a space after the stage literal, and that space separates it
            ' from this AND. String.Join puts ", " only between names, so a single site gives IN
            ' (@idSitio0) with no trailing comma.
            sql = sql & "AND Sitio.idSitio IN (" & String.Join(", ", nombres) & ")"
        End If

        ' The upper bound is 1 + n, so the array holds the two fixed parameters plus one per
        ' listed site. Example: three sites give indexes 0 to 4.
        Dim parameters() As CmdParameter = New CmdParameter(1 + listaSitios.Length) {}
        ' Slots 0 and 1 always hold the company and the study. The site loop starts writing at
        ' slot 2, so it never overwrites them. With an empty Sitios the array has upper bound 1
        ' and the loop below runs zero times, leaving exactly the two fixed parameters.
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        For i As Integer = 0 To listaSitios.Length - 1
            ' Trim removes spaces at both ends, so " 15" is bound as "15". A piece made only of
            ' spaces becomes an empty string, like the empty piece left by a trailing comma. The
            ' index i is the same one used to build the name, so @idSitio2 receives the third
            ' piece.
            parameters(2 + i) = New CmdParameter("@idSitio" & i, Trim(listaSitios(i)))
        Next


        Dim dsResultado As DataSet = New DataSet()

        ' The same DataSet instance handed to ExecuteQuery is returned, and it is not inspected
        ' here.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado


    End Function

    ''' <summary>
    ''' Returns, for one study, every technique-figure combination a checklist site must answer,
    ''' with the stored answer if there is one. idRespuestaContestada, Comentario and Respondido
    ''' default to 0, '' and 0 when no answer exists. idRespuestaSustantiva stays NULL in that case.
    ''' </summary>
    Public Function Respuesta(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idTecnica As String, ByVal idSitio As String) As DataSet


        ' In the join from SitioAmenaza to Sitio, the CASE decides how idSitioDebilidad is
        ' matched. When SitioAmenaza.idEtapa is '040405', the right side is 0, so only sites whose
        ' idSitioDebilidad is NULL or 0 qualify. Otherwise the right side is the column itself,
        ' which matches any non-NULL value, while a NULL value gives 0 = NULL and fails. For
        ' example, idSitioDebilidad 8 matches only rows from other stages, NULL matches only the
        ' '040405' rows, and 0 matches both.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' DISTINCT collapses the duplicates produced by the several SitioAmenaza and description
        ' joins fanning out the same figure.
        Dim sql As String = "SELECT DISTINCT CifrasCriticas.idCifra, CifrasCriticas.descripcion, " & _
                                "RespuestaPruebaSustantiva.idRespuesta AS idRespuestaSustantiva, " & _
                                "IsNull(RespuestaPruebaSustantiva.idRespuestaEmpresa, 0) AS idRespuestaContestada, " & _
                                "CifrasCriticasPorAmenaza.idCifraCriticaAmenaza, " & _
                                "IsNull(RespuestaPruebaSustantiva.comentario, '') AS Comentario, " & _
                                "IsNull(Respuesta.idRespuesta, 0) AS Respondido, " & _
                                "TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                                "FROM SitioAmenaza " & _
                                "INNER JOIN Sitio ON Sitio.idArea = SitioAmenaza.idArea " & _
                                "AND Sitio.idEstudio = SitioAmenaza.idEstudio " & _
                                "AND IsNull(Sitio.idSitioDebilidad, 0) = CASE WHEN SitioAmenaza.idEtapa = '040405' THEN 0 ELSE Sitio.idSitioDebilidad END " & _
                                "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = SitioAmenaza.idCifra " & _
                                "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
                                "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
                                "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                                "INNER JOIN TecnicaAuditoria ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " & _
                                "INNER JOIN Estudio ON Estudio.idEstudio = SitioAmenaza.idEstudio " & _
                                "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                                "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                                "LEFT JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                                "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                                "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                                "LEFT JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                                "LEFT JOIN Respuesta ON Respuesta.idRespuesta = RespuestaEmpresa.idRespuesta " & _
                                "LEFT JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RespuestaEmpresa.idDescripcion " & _
                                "LEFT JOIN DescripcionModificada AS dmRespuesta ON dmRespuesta.idDescripcion = RespuestaEmpresa.idDescripcionA " & _
                                "WHERE Sitio.idEstudio = @idEstudio " & _
                                "AND Sitio.idEtapa = '040407' " & _
                                "AND SitioAmenaza.idTecnica = IsNull(@idTecnica, SitioAmenaza.idTecnica) " & _
                                "AND TecnicaAuditoria.tipo <> 'C' " & _
                                "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                                "AND TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = IsNull(@idTecnica, TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada) " & _
                                "AND TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                                "ORDER BY CifrasCriticas.idCifra "

        ' Respondido is non-zero only when the stored answer reaches a Respuesta row through
        ' RespuestaEmpresa, while idRespuestaContestada needs only the stored key. So a stored
        ' answer whose RespuestaEmpresa has no matching Respuesta shows a non-zero
        ' idRespuestaContestada with Respondido 0. The filter TecnicaAuditoria.tipo <> 'C' also
        ' drops techniques whose tipo is NULL, because a comparison with NULL is never true.
        Dim dsResultado As DataSet = New DataSet()
        ' Upper bound 3 gives four slots, one per distinct name in the text. @idTecnica occurs
        ' twice but is bound once. When it is set, that single value must equal both
        ' SitioAmenaza.idTecnica and TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada
        ' for a row to survive.
        Dim parameters() As CmdParameter = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        ' In Visual Basic, Nothing = "" is True for strings, so both an empty and a Nothing
        ' idSitio become DBNull. The IsNull(@idSitio, column) test then keeps every site. Rows
        ' whose column is itself NULL fail column = column and are excluded even without a filter.
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        ' An empty or Nothing idTecnica becomes DBNull, which removes both technique conditions at
        ' once.
        parameters(3) = New CmdParameter("@idTecnica", IIf(idTecnica = "", DBNull.Value, idTecnica))

        ' Rows come back ordered by idCifra only. Rows sharing a figure, such as one figure under
        ' two technique selections, have no fixed order among themselves.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado


    End Function

    ''' <summary>
    ''' Writes the answer for one technique selection, figure-threat and selected site, taking all
    ''' five values from the typed row, which is only read. The result tells the caller which branch
    ''' ran, and a new id can be passed to AgregaNoConformidad. After an update the id has to be
    ''' found another way, for example through ConsultaRespuestaSustantiva with the same triple,
    ''' whose SELECT * includes idRespuesta.
    ''' </summary>
    Public Function AgregaRespuesta(ByVal dsRespuesta As DSRespuestaPruebaSustantiva.TblRespuestaPruebaSustantivaRow) As Integer

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' Insert-or-update keyed on the triple technique-selection, figure-threat and selected
        ' site, so an answer is stored only once for that triple. After the UPDATE branch no
        ' identity is created in this scope, and SCOPE_IDENTITY() returns NULL.
        Dim sql As String = "IF NOT EXISTS (SELECT TOP 1 1 FROM RespuestaPruebaSustantiva WHERE idTecnicaAuditoriaSeleccionada = @idTecnica AND idCifraAmenazaEstudio = @idCifra AND idSitioSeleccionado = @idSitio) " & _
                            "INSERT INTO RespuestaPruebaSustantiva(idRespuestaEmpresa, idTecnicaAuditoriaSeleccionada, idCifraAmenazaEstudio, idSitioSeleccionado, Comentario) " & _
                            "VALUES (@idRespuestaEmpresa, @idTecnica, @idCifra, @idSitio, @Comentario) " & _
                            "ELSE " & _
                            "UPDATE RespuestaPruebaSustantiva SET idRespuestaEmpresa = @idRespuestaEmpresa, Comentario = @Comentario, idTecnicaAuditoriaSeleccionada = @idTecnica " & _
                            "WHERE idTecnicaAuditoriaSeleccionada = @idTecnica " & _
                            "AND idCifraAmenazaEstudio = @idCifra " & _
                            "AND idSitioSeleccionado = @idSitio; " & _
                            "SELECT SCOPE_IDENTITY(); "

        Dim dsResultado As DataSet = New DataSet()
        ' Upper bound 4 gives five slots. @idTecnica, @idCifra and @idSitio each appear three
        ' times in the batch, in the existence test, the INSERT and the UPDATE. Each is bound once
        ' and shared by all three places.
        Dim parameters() As CmdParameter = New CmdParameter(4) {}
        ' The row's idTecnicaAuditoria fills the idTecnicaAuditoriaSeleccionada column,
        ' idCifraCritica fills idCifraAmenazaEstudio, and idSitio fills idSitioSeleccionado. These
        ' are selection-level keys, not the plain technique, figure or site ids.
        parameters(0) = New CmdParameter("@idTecnica", dsRespuesta.idTecnicaAuditoria)
        ' The values to store come out of the query results of this class. Respuesta and
        ' SitioTecnicaCifraSinMotivo return the technique selection as
        ' idTecnicaAuditoriaSeleccionada and the figure-threat key as idCifraCriticaAmenaza.
        ' SitioTecnicaCifraSinMotivo also returns the selected site as idSitioSeleccionado. Those
        ' same values are what the LEFT JOIN in those queries compares with the stored triple.
        parameters(1) = New CmdParameter("@idCifra", dsRespuesta.idCifraCritica)
        parameters(2) = New CmdParameter("@idSitio", dsRespuesta.idSitio)
        ' idRespuestaEmpresa is the chosen option. Its Respuesta row's valorRespuesta decides how
        ' the settled test in SitioTecnicaCifraSinMotivo, the cleanup in BorrarRespuestaSinMotivo
        ' and the S, CS, SAV and NS report columns treat the answer.
        parameters(3) = New CmdParameter("@idRespuestaEmpresa", dsRespuesta.idRespuestaEmpresa)
        parameters(4) = New CmdParameter("@Comentario", dsRespuesta.Comentario)

        ' The returned number is the new answer id, or 0 when an existing answer was updated.
        Dim idRespuesta As Integer
        ' ExecuteQuery is used rather than ExecuteNonQuery because the batch ends in a SELECT
        ' whose one-row result carries the identity. The INSERT or UPDATE before it produces no
        ' result set, so that SELECT becomes the first table in the DataSet.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)
        ' Rows(0)(0) reads the first column of the first row, which here is the only value the
        ' batch selects.
        Dim valorId As Object = dsResultado.Tables(0).Rows(0)(0)
        ' DBNull arrives when the UPDATE branch ran, and it is mapped to 0 rather than passed on
        ' to CInt, which cannot convert DBNull.
        If IsDBNull(valorId) Then
            idRespuesta = 0
        Else
            ' SCOPE_IDENTITY() returns a numeric value that arrives as a Decimal, and CInt
            ' converts it. A value beyond the Integer range would raise an overflow here.
            idRespuesta = CInt(valorId)
        End If

        Return idRespuesta
    End Function

    ''' <summary>
    ''' Updates the comment by answer id, unlike AgregaRespuesta, which keys on the technique,
    ''' figure and site triple. An id that does not exist changes no row.
    ''' </summary>
    Public Function ActualizaComentario(ByVal idRespuesta As Integer, ByVal Comentario As String) As Integer

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' Only Comentario changes. The chosen option, the stored triple and any reason rows stay
        ' as they were. The row is located by idRespuesta, the identity that AgregaRespuesta
        ' returns from its INSERT branch.
        Dim sql As String = "UPDATE RespuestaPruebaSustantiva SET Comentario = @Comentario WHERE idRespuesta = @idRespuesta "

        Dim dsResultado As DataSet = New DataSet()
        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@Comentario", Comentario)
        parameters(1) = New CmdParameter("@idRespuesta", idRespuesta)

        Dim idRespuestaModificada As Integer
        ' The method returns exactly what ExecuteNonQuery returns, and no id is read back from the
        ' table.
        idRespuestaModificada = db.ExecuteNonQuery(sql, CommandType.Text, parameters)

        Return idRespuestaModificada
    End Function

    ''' <summary>
    ''' Removes one reason from one answer. Deleting the last reason makes an answer with a value
    ''' other than 5 count as unsettled again, in both SitioTecnicaCifraSinMotivo and
    ''' BorrarRespuestaSinMotivo.
    ''' </summary>
    Public Sub EliminaNoConformidad(ByVal idMotivo As Integer, ByVal idRespuesta As Integer)


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' Both keys must match, so other reasons of the same answer, and the same reason on other
        ' answers, stay. If AgregaNoConformidad stored the pair more than once, this single
        ' statement removes every copy.
        Dim sql As String = "DELETE FROM NoConformidadPruebaSustantiva WHERE idMotivo = @idMotivo AND idRespuesta = @idRespuesta"


        Dim dsResultado As DataSet = New DataSet()
        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idMotivo", idMotivo)
        parameters(1) = New CmdParameter("@idRespuesta", idRespuesta)

        db.ExecuteNonQuery(sql, CommandType.Text, parameters)

    End Sub

    ''' <summary>
    ''' Removes every reason of an answer, for example before the reasons are rewritten.
    ''' </summary>
    Public Sub EliminaNoConformidad(ByVal idRespuesta As Integer)


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' An answer with no reason rows leaves the table unchanged. Afterwards the answer has no
        ' reasons, so unless its option value is 5, it becomes eligible for deletion by
        ' BorrarRespuestaSinMotivo and its combination is listed again by
        ' SitioTecnicaCifraSinMotivo.
        Dim sql As String = "DELETE FROM NoConformidadPruebaSustantiva WHERE idRespuesta = @idRespuesta"


        Dim dsResultado As DataSet = New DataSet()
        Dim parameters() As CmdParameter = New CmdParameter(0) {}

        parameters(0) = New CmdParameter("@idRespuesta", idRespuesta)

        db.ExecuteNonQuery(sql, CommandType.Text, parameters)

    End Sub

    ''' <summary>
    ''' Adds one reason to an answer. Nothing here checks for an existing identical row, so calling
    ''' it twice for the same pair stores two rows, as far as the table allows. Each such row is
    ''' counted separately by CantidadMotivos and ResumenCantidadMotivos.
    ''' </summary>
    Public Sub AgregaNoConformidad(ByVal idMotivo As Integer, ByVal idRespuesta As Integer)


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The reason id is not checked against the study or stage here. Such a row still counts as
        ' a reason in BorrarRespuestaSinMotivo and in the settled test of
        ' SitioTecnicaCifraSinMotivo, which look only at NoConformidadPruebaSustantiva. The
        ' reports and counts that join the reason catalog with this study and the stage literal
        ' drop it.
        Dim sql As String = "INSERT INTO NoConformidadPruebaSustantiva(idMotivo, idRespuesta) " & _
                            "VALUES (@idMotivo, @idRespuesta) "

        Dim dsResultado As DataSet = New DataSet()
        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idMotivo", idMotivo)
        parameters(1) = New CmdParameter("@idRespuesta", idRespuesta)

        db.ExecuteNonQuery(sql, CommandType.Text, parameters)


    End Sub

    ''' <summary>
    ''' Lists the reason catalog for the study, limited to this stage only.
    ''' </summary>
    Public Function ConsultaMotivoNoConformidad(ByVal idEstudio As Integer) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' No company filter applies; the study and the stage alone select the catalog.
        ' idMotivoIoNC here is the value that NoConformidadPruebaSustantiva.idMotivo refers to in
        ' every join of this class, so it is the id to pass to AgregaNoConformidad and
        ' EliminaNoConformidad.
        Dim sql As String = "SELECT * " & _
                            "FROM MotivosIncumplimientooNoConformidad " & _
                            "WHERE MotivosIncumplimientooNoConformidad.idEstudio = @idEstudio " & _
                            "AND MotivosIncumplimientooNoConformidad.idEtapa = '040407' "


        Dim parameters() As CmdParameter = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        Dim dsResultado As DataSet = New DataSet()

        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Uses the same triple as AgregaRespuesta, which inserts only when no row with that triple
    ''' exists.
    ''' </summary>
    Public Function ConsultaRespuestaSustantiva(ByVal idTecnica As Integer, ByVal idCifra As Integer, ByVal idSitio As Integer) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' All three conditions must match, so a triple that was never answered, or whose answer
        ' was removed by EliminarRespuesta or BorrarRespuestaSinMotivo, gives a table with no
        ' rows. Rows written only through AgregaRespuesta number at most one per triple, because
        ' it updates instead of inserting when a match exists.
        Dim sql As String = "SELECT * FROM RespuestaPruebaSustantiva " & _
                            "WHERE idTecnicaAuditoriaSeleccionada = @idTecnica " & _
                            "AND idCifraAmenazaEstudio = @idCifra " & _
                            "AND idSitioSeleccionado = @idSitio; "

        Dim dsResultado As DataSet = New DataSet()
        ' The three Integer arguments are selection-level keys, the same values AgregaRespuesta
        ' writes: the technique selection, the figure-threat and the selected site.
        Dim parameters() As CmdParameter = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idTecnica", idTecnica)
        parameters(1) = New CmdParameter("@idCifra", idCifra)
        parameters(2) = New CmdParameter("@idSitio", idSitio)


        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Returns the reason rows of one answer as stored, with no join to the reason catalog. Reasons
    ''' of any study or stage therefore come back, and a pair stored twice appears as two rows. An
    ''' answer without reasons gives an empty table.
    ''' </summary>
    Public Function ConsultarNoConformidad(ByVal idRespuesta As Integer) As DataSet

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        Dim sql As String = "SELECT * FROM NoConformidadPruebaSustantiva " & _
                            "WHERE idRespuesta = @idRespuesta "

        Dim dsResultado As DataSet = New DataSet()
        Dim parameters() As CmdParameter = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idRespuesta", idRespuesta)


        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Lists every technique-figure-site combination that has no settled answer. The technique
    ''' parameter is always DBNull, so no technique filter applies.
    ''' </summary>
    Public Function SitioTecnicaCifraSinMotivo(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String) As DataSet

        ' The NOT EXISTS test counts an answer as settled when it reaches a Respuesta row, belongs
        ' to the company through RespuestaEmpresa, and has either a reason row or an option value
        ' of 5. IsNull takes the reason id when one exists. Otherwise the CASE gives 1 for value 5
        ' and NULL for anything else. So value 4 with no reasons gives NULL and the combination is
        ' listed. Value 5 with no reasons gives 1, and value 4 with one reason gives that reason's
        ' id, so both are hidden. A combination never answered is always listed.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT CifrasCriticas.idCifra, CifrasCriticas.descripcion, " & _
                            "RespuestaPruebaSustantiva.idRespuesta AS idRespuestaSustantiva, " & _
                            "SitioCheckList.idSitioSeleccionado, IsNull(RespuestaPruebaSustantiva.idRespuestaEmpresa, 0) AS idRespuestaContestada, " & _
                            "IsNull(RespuestaPruebaSustantiva.comentario, '') AS Comentario, " & _
                            "IsNull(Respuesta.idRespuesta, 0) AS Respondido, " & _
                            "CifrasCriticasPorAmenaza.idCifraCriticaAmenaza, TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "FROM SitioAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idArea = SitioAmenaza.idArea " & _
                            "AND Sitio.idEstudio = SitioAmenaza.idEstudio " & _
                            "AND IsNull(Sitio.idSitioDebilidad, 0) = CASE WHEN SitioAmenaza.idEtapa = '040405' THEN 0 ELSE Sitio.idSitioDebilidad END " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = SitioAmenaza.idCifra " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN TecnicaAuditoria ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = SitioAmenaza.idEstudio " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "LEFT JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "LEFT JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "LEFT JOIN Respuesta ON Respuesta.idRespuesta = RespuestaEmpresa.idRespuesta " & _
                            "LEFT JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RespuestaEmpresa.idDescripcion " & _
                            "LEFT JOIN DescripcionModificada AS dmRespuesta ON dmRespuesta.idDescripcion = RespuestaEmpresa.idDescripcionA " & _
                            "WHERE Sitio.idEstudio = @idEstudio " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioAmenaza.idTecnica = IsNull(@idTecnica, SitioAmenaza.idTecnica) " & _
                            "AND TecnicaAuditoria.tipo <> 'C' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND NOT EXISTS ( " & _
                            "SELECT TOP 1 1 " & _
                            "FROM RespuestaPruebaSustantiva " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON Respuesta.idRespuesta = RespuestaEmpresa.idRespuesta " & _
                            "LEFT JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " & _
                            "LEFT JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " & _
                            "AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio " & _
                            "AND MotivosIncumplimientoONoConformidad.idEtapa = '040407' " & _
                            "WHERE RespuestaEmpresa.idEmpresa = @idEmpresa " & _
                            "AND IsNull(NoConformidadPruebaSustantiva.idMotivo, CASE WHEN Respuesta.valorRespuesta = 5 THEN 1 ELSE NULL END) IS NOT NULL " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "AND RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" & _
                            ") " & _
                            "ORDER BY Sitio.idSitio"

        ' Inside the settled test, the reason catalog is an outer join whose study and stage
        ' conditions do not feed the IsNull, which reads NoConformidadPruebaSustantiva.idMotivo,
        ' so a reason row of any catalog settles the answer. The outer query has no DISTINCT,
        ' unlike Respuesta, so a combination can appear more than once. Rows are ordered by
        ' Sitio.idSitio only.
        Dim dsResultado As DataSet = New DataSet
        Dim parameters() As CmdParameter = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        ' The query text still reads @idTecnica, so the parameter must be supplied even though it
        ' is always NULL.
        parameters(3) = New CmdParameter("@idTecnica", DBNull.Value)

        ' Both this method and Respuesta return idRespuestaSustantiva, which is NULL for a
        ' combination that was never answered and holds the answer id otherwise.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Deletes the unsettled answers of one selected site and returns the DataSet passed to
    ''' ExecuteQuery. Unlike the other methods that take a site string, idSitioSeleccionado is bound
    ''' as given, with no DBNull conversion and no IsNull in the text, so this statement never
    ''' widens to all sites.
    ''' </summary>
    Public Function BorrarRespuestaSinMotivo(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitioSeleccionado As String) As DataSet

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Deletes this site's answers that are neither value 5 nor referenced by any reason row.
        ' This is the inverse of the "settled" test in SitioTecnicaCifraSinMotivo. Answers of 5,
        ' and answers with reasons, are kept.
        Dim sql As String = "DELETE RespuestaPruebaSustantiva " & _
                            "FROM Sitio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "INNER JOIN RespuestaEmpresa On RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON Respuesta.idRespuesta = RespuestaEmpresa.idRespuesta " & _
                            "WHERE Sitio.idEstudio = @idEstudio " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = @idSitioSeleccionado " & _
                            "AND RespuestaEmpresa.idEmpresa = @idEmpresa " & _
                            "AND Respuesta.valorRespuesta <> 5 " & _
                            "AND RespuestaPruebaSustantiva.idRespuesta NOT IN ( " & _
                                "SELECT idRespuesta FROM NoConformidadPruebaSustantiva" & _
                            ") "

        ' Because of the inner joins, an answer whose RespuestaEmpresa or Respuesta row is missing
        ' is never deleted here. A NULL valorRespuesta fails the <> 5 test, so that answer is kept
        ' too, while SitioTecnicaCifraSinMotivo still lists both kinds as unsettled. If
        ' NoConformidadPruebaSustantiva holds a NULL idRespuesta, NOT IN is unknown for every
        ' answer and nothing is deleted.
        Dim dsResultado As DataSet = New DataSet
        Dim parameters() As CmdParameter = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)

        ' The statement is a DELETE, so the returned DataSet carries no rows from it.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)

        Return dsResultado


    End Function

    ''' <summary>
    ''' Deletes a single answer by id. Its reason rows are not removed here.
    ''' </summary>
    Public Sub EliminarRespuesta(ByVal idRespuesta As Integer)

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' After the delete the triple has no stored answer. Respuesta then shows it with a NULL
        ' idRespuestaSustantiva and Respondido 0, and the next AgregaRespuesta for it takes the
        ' INSERT branch and returns a new id.
        Dim sql As String = "DELETE  FROM RespuestaPruebaSustantiva " & _
                        "WHERE idRespuesta = @idRespuesta "

        Dim parameters() As CmdParameter = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idRespuesta", idRespuesta)

        db.ExecuteNonQuery(sql, CommandType.Text, parameters)

    End Sub

    ''' <summary>
    ''' Checklist report. The inner joins to the answer tables keep only combinations that have a
    ''' stored answer. Exactly one of S, CS, SAV and NS gets 'X' for values 5, 4, 3 and 0. Any other
    ''' value leaves all four blank.
    ''' </summary>
    Public Function ReporteListaChequeo(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' nombreSitio joins the area number and the names. Str pads the number to ten characters
        ' and LTrim strips the padding. ' - ' plus a NULL name is NULL, so IsNull drops that whole
        ' segment. Example: area 12 named Ventas, with no office and zone Norte, gives '12 -
        ' Ventas - Norte'. Sitio is joined to the study alone, so each site meets every selected
        ' pair, and the join to the answer table keeps only the pairs with a stored answer at that
        ' very site.
        Dim sql As String = "SELECT TecnicaAuditoria.id, TecnicaAuditoria.nombre, " & _
                            "CifrasCriticas.idCifra, CifrasCriticas.descripcion, CifrasCriticas.tipoDato, " & _
                            "Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idOficina, Oficina.nombreOficina, " & _
                            "Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idSitio, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 5 THEN 'X' ELSE '' END AS S, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 4 THEN 'X' ELSE '' END AS CS, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 3 THEN 'X' ELSE '' END AS SAV, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 0 THEN 'X' ELSE '' END AS NS, " & _
                            "RespuestaPruebaSustantiva.comentario, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON RespuestaEmpresa.idRespuesta = Respuesta.idRespuesta " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' ORDER BY Sitio.idSitio "


        ' The two parameters cover three company and study tests: @idEmpresa is read twice, on the
        ' technique and on the figure, and @idEstudio once, on the technique selection. The stage
        ' literal sits in the text.
        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)

        Dim dsResultado As DataSet = New DataSet()
        ' Rows are ordered by Sitio.idSitio only, so the rows within one site have no fixed order.
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)
        Return dsResultado

    End Function

    ''' <summary>
    ''' Findings report: one row per answer and reason. Both the answer and the reason must belong
    ''' to this company, study and stage.
    ''' </summary>
    Public Function ReporteMotivoNoConformidad(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The option's text is reached through idDescripcionA, not idDescripcion, and the join is
        ' inner. An answer whose option lacks that description is therefore left out even when it
        ' has reasons. An answer with three reasons gives three rows that repeat its figure, site
        ' and comment. There is no ORDER BY, so the row order is not fixed.
        Dim sql As String = "SELECT NoConformidadPruebaSustantiva.idMotivo, DescripcionModificada.texto, " & _
                            "CifrasCriticas.idCifra, CifrasCriticas.descripcion, CifrasCriticas.tipoDato, " & _
                            "Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idOficina, Oficina.nombreOficina, " & _
                            "Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idSitio, RespuestaPruebaSustantiva.comentario, " & _
                            "MotivosIncumplimientoONoConformidad.Motivo, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " & _
                            "INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON Respuesta.idRespuesta = RespuestaEmpresa.idRespuesta " & _
                            "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RespuestaEmpresa.idDescripcionA " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND RespuestaEmpresa.idEmpresa = @idEmpresa " & _
                            "AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio " & _
                            "AND MotivosIncumplimientoONoConformidad.idEtapa = '040407'"


        ' @idEmpresa is tested on the technique, the figure and the chosen option. @idEstudio is
        ' tested on the technique selection and the reason catalog.
        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)

        Dim dsResultado As DataSet = New DataSet()
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)
        Return dsResultado

    End Function

    ''' <summary>
    ''' Same as the checklist report, with the threat added. A figure linked to several threats in
    ''' the study appears once per threat.
    ''' </summary>
    Public Function ReporteListaChequeoAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The threat must satisfy two joins at once: it is listed for the study in EstudioAmenaza,
        ' and it is the threat of the figure-threat pair. Example: a pair on threat 3 in a study
        ' whose EstudioAmenaza lacks threat 3 gives no row. Unlike ReporteListaChequeo, there is
        ' no ORDER BY, so the order is not fixed.
        Dim sql As String = "SELECT TecnicaAuditoria.id, TecnicaAuditoria.nombre, " & _
                            "CifrasCriticas.idCifra, CifrasCriticas.descripcion, CifrasCriticas.tipoDato, " & _
                            "Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idOficina, Oficina.nombreOficina, " & _
                            "Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idSitio, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 5 THEN 'X' ELSE '' END AS S, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 4 THEN 'X' ELSE '' END AS CS, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 3 THEN 'X' ELSE '' END AS SAV, " & _
                            "CASE WHEN Respuesta.valorRespuesta = 0 THEN 'X' ELSE '' END AS NS, " & _
                            "RespuestaPruebaSustantiva.comentario, Amenaza.idAmenaza, Amenaza.descripcionAmenaza, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON RespuestaEmpresa.idRespuesta = Respuesta.idRespuesta " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407'"


        Dim parameters() As CmdParameter = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)

        Dim dsResultado As DataSet = New DataSet()
        db.ExecuteQuery(dsResultado, sql, CommandType.Text, parameters)
        Return dsResultado

    End Function

    ''' <summary>
    ''' Lists each threat that has at least one stored answer at the site. DISTINCT removes the
    ''' repeats from the several answers per threat. The company is checked only through
    ''' CifrasCriticas.
    ''' </summary>
    Public Function AmenazaPorSitio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The technique selection and technique tables are not joined, so neither the technique's
        ' company nor its study is tested; the answer join ties the row to a selection by id only.
        ' nombreAmenaza follows the nombreSitio pattern, so threat 3 described as Fire gives '3 -
        ' Fire'. The idEstudioAmenaza column is the key that CifraPorAmenaza,
        ' ReporteResultadoEvaluacion and AmenazasConHallazgos compare with their idAmenaza
        ' argument.
        Dim Sql As String = "SELECT DISTINCT EstudioAmenaza.idEstudioAmenaza, Amenaza.idAmenaza, Amenaza.descripcionAmenaza, " & _
                            "LTrim(Str(Amenaza.idAmenaza)) + ' - ' + Amenaza.descripcionAmenaza AS nombreAmenaza, SitioCheckList.idSitioSeleccionado " & _
                            "FROM TecnicaAuditoriaCifraCritica " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "WHERE CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEstudio = @idEstudio AND Estudio.idEstudio = @idEstudio " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado)"

        Dim parameters() As CmdParameter = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        ' An empty idSitio lists threats for every selected site. Because idSitioSeleccionado
        ' stays in the output, DISTINCT keeps one row per threat and site, not one per threat.
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        Dim dsResultado As DataSet = New DataSet()

        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Answered figures per threat and site, with the chosen option's text and value. Rows need an
    ''' idDescripcionA on the option, as in the findings report.
    ''' </summary>
    Public Function CifraPorAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idAmenaza As String) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' @idAmenaza is compared with EstudioAmenaza.idEstudioAmenaza, so the value must come from
        ' that column, as AmenazaPorSitio returns it, and not from Amenaza.idAmenaza.
        ' HallazgoMotivo, by contrast, compares its parameter of the same name with
        ' Amenaza.idAmenaza. The result has one row per answered technique selection and figure at
        ' each site, with no ORDER BY.
        Dim Sql As String = "SELECT CifrasCriticas.idCifra, CifrasCriticas.descripcion, DescripcionModificada.texto, " & _
                            "Respuesta.valorRespuesta, Sitio.idSitio, TecnicaAuditoria.id, TecnicaAuditoria.nombre, " & _
                            "CifrasCriticas.tipoDato, Sitio.idArea, AreaOrganizacional.nombreArea, " & _
                            "Sitio.idOficina, Oficina.nombreOficina, Sitio.idZona, ZonaGeografica.nombreZona, " & _
                            "RespuestaPruebaSustantiva.comentario, Amenaza.idAmenaza, Amenaza.descripcionAmenaza " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON RespuestaEmpresa.idRespuesta = Respuesta.idRespuesta " & _
                            "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RespuestaEmpresa.idDescripcionA " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND EstudioAmenaza.idEstudioAmenaza = IsNull(@idAmenaza, EstudioAmenaza.idEstudioAmenaza)"

        Dim parameters() As CmdParameter = New CmdParameter(3) {}

        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        ' The two filters widen independently. An empty idAmenaza with a given idSitio lists every
        ' answered figure of that site across all of the study's threats, and an empty idSitio
        ' with a given idAmenaza lists that threat at every selected site.
        parameters(3) = New CmdParameter("@idAmenaza", IIf(idAmenaza = "", DBNull.Value, idAmenaza))

        Dim dsResultado As DataSet = New DataSet()

        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)


        Return dsResultado

    End Function

    Public Function HallazgoMotivo(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idAmenaza As String) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Row_Number runs over the whole result ordered by idMotivo, numbering from 1. There is no
        ' DISTINCT, so a reason attached to several answers gets several rows and several numbers.
        Dim Sql As String = "SELECT Row_Number() OVER (ORDER BY idMotivo) AS Numero, NoConformidadPruebaSustantiva.idMotivo, MotivosIncumplimientoONoConformidad.Motivo " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON RespuestaEmpresa.idRespuesta = Respuesta.idRespuesta " & _
                            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " & _
                            "INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND Amenaza.idAmenaza = IsNull(@idAmenaza, Amenaza.idAmenaza)"

        ' Example of the numbering: reason 7 on two answers and reason 9 on one give Numero 1 and
        ' 2 for reason 7 and 3 for reason 9. The two rows of reason 7 are interchangeable, since
        ' only idMotivo and Motivo are shown beside the number.
        Dim parameters() As CmdParameter = New CmdParameter(3) {}

        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        parameters(3) = New CmdParameter("@idAmenaza", IIf(idAmenaza = "", DBNull.Value, idAmenaza))

        Dim dsResultado As DataSet = New DataSet()

        ' The query has no ORDER BY of its own, so the rows are not guaranteed to arrive sorted by
        ' Numero.
        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)


        Return dsResultado

    End Function

    ''' <summary>
    ''' Answered figures joined to the compliance evaluation of the same site and study-threat at
    ''' this stage. Combinations without an evaluation row, or without a matching percentage range,
    ''' do not appear.
    ''' </summary>
    Public Function ReporteResultadoEvaluacion(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idAmenaza As String) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' idCifra and descripcion are selected twice, so the result holds two columns with each of
        ' those names.
        Dim Sql As String = "SELECT EstudioAmenaza.idEstudioAmenaza, SitioCheckList.idSitioSeleccionado, CifrasCriticas.idCifra, " & _
                            "CifrasCriticas.descripcion, DescripcionModificada.texto, Respuesta.valorRespuesta, Sitio.idSitio, " & _
                            "TecnicaAuditoria.id, TecnicaAuditoria.nombre, CifrasCriticas.idCifra, CifrasCriticas.descripcion, " & _
                            "CifrasCriticas.tipoDato, Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idOficina, " & _
                            "Oficina.nombreOficina, Sitio.idZona, ZonaGeografica.nombreZona, RespuestaPruebaSustantiva.comentario, " & _
                            "Amenaza.idAmenaza, Amenaza.descripcionAmenaza, EvaluacionCumplimientoPorAmenazaYSitio.PuntajeMaximoPosible, " & _
                            "EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido, EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento, " & _
                            "RangosPorcentajeCumplimientoPEyRR.idProteccionExistente, dmProteccion.texto AS descripcionPE, " & _
                            "RangosPorcentajeCumplimientoPEyRR.idRiesgoResidual, dmResidual.texto AS descripcionRR, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "AND RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
                            "AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN RespuestaEmpresa ON RespuestaEmpresa.idRespuestaEmpresa = RespuestaPruebaSustantiva.idRespuestaEmpresa " & _
                            "INNER JOIN Respuesta ON RespuestaEmpresa.idRespuesta = Respuesta.idRespuesta " & _
                            "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RespuestaEmpresa.idDescripcionA " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                                "AND EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " & _
                            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " & _
                            "INNER JOIN DescripcionModificada AS dmProteccion ON dmProteccion.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE " & _
                            "INNER JOIN DescripcionModificada AS dmResidual ON dmResidual.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND EstudioAmenaza.idEstudioAmenaza = IsNull(@idAmenaza, EstudioAmenaza.idEstudioAmenaza) " & _
                            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407'"

        ' The evaluation row is matched on the selected site and the study-threat. Both
        ' description texts come from the range row: descripcionPE through idDescripcionPE and
        ' descripcionRR through idDescripcionRR. The evaluation values repeat on every answered
        ' figure of that site and threat, so four figures give four rows with the same
        ' porcentajeCumplimiento. @idAmenaza is an idEstudioAmenaza here, as in CifraPorAmenaza.
        Dim parameters() As CmdParameter = New CmdParameter(3) {}

        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        parameters(3) = New CmdParameter("@idAmenaza", IIf(idAmenaza = "", DBNull.Value, idAmenaza))

        Dim dsResultado As DataSet = New DataSet()

        ' There is no ORDER BY, so rows for different sites and threats arrive in no fixed order.
        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado


    End Function


    ''' <summary>
    ''' Sites are limited to those with any HallazgosAuditoria row for the same study whose idMenu
    ''' equals the site's stage. The result lists every technique figure of such sites, not only the
    ''' ones with findings.
    ''' </summary>
    Public Function AmenazasConHallazgos(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idAmenaza As String) As DataSet

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The correlated subquery compares HallazgosAuditoria.idMenu with Sitio.idEtapa, which the
        ' outer WHERE already fixes to the stage literal, and compares its idEstudio with the
        ' current study. No answer table is joined, so a qualifying site yields a row for each
        ' technique selection, figure and matching study threat, whether or not that figure was
        ' answered.
        Dim Sql As String = "SELECT SitioCheckList.idSitioSeleccionado, CifrasCriticas.idCifra, CifrasCriticas.descripcion, " & _
                            "Amenaza.idAmenaza, Amenaza.descripcionAmenaza, Sitio.idArea, AreaOrganizacional.nombreArea, " & _
                            "Sitio.idOficina, Oficina.nombreOficina, Sitio.idZona, ZonaGeografica.nombreZona " & _
                            "FROM TecnicaAuditoria " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
                            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
                            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
                            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
                            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
                            "INNER JOIN Sitio ON Sitio.idEstudio = Estudio.idEstudio " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
                            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado IN (" & _
                            "SELECT DISTINCT idSitioSeleccionado FROM HallazgosAuditoria " & _
                            "WHERE idMenu = Sitio.idEtapa " & _
                            "AND idEstudio = Estudio.idEstudio" & _
                            ") " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND EstudioAmenaza.idEstudioAmenaza = IsNull(@idAmenaza, EstudioAmenaza.idEstudioAmenaza)"

        ' @idAmenaza is compared with EstudioAmenaza.idEstudioAmenaza, and @idSitio with the
        ' selected-site id. These are the same keys AmenazaPorSitio returns, so its rows can feed
        ' this method directly.
        Dim parameters() As CmdParameter = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        parameters(3) = New CmdParameter("@idAmenaza", IIf(idAmenaza = "", DBNull.Value, idAmenaza))

        Dim dsResultado As DataSet = New DataSet()

        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado


    End Function

    ''' <summary>
    ''' Per-site, per-threat compliance summary. Only threats with seleccion = 1 appear, and only
    ''' evaluation rows at this stage are used.
    ''' </summary>
    Public Function ResultadoAmenazaPorSitio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The query starts from the study's threats and reaches the sites through their evaluation
        ' rows, so a site appears for a threat only when an evaluation row at this stage exists.
        ' Each inner join, including those whose columns are not in the select list, drops the row
        ' when its target is missing, so taking one out can add rows. The LEFT JOIN to
        ' OpinionPruebas leaves opinion NULL when there is none and repeats the row once per
        ' opinion when there are several.
        Dim Sql As String = "SELECT AreaOrganizacional.idArea, AreaOrganizacional.nombreArea, Amenaza.idAmenaza, Amenaza.descripcionAmenaza, " & _
                            "RiesgoInherente.valorRiesgoInherente, ProtExistenteRiesgoResidual.valorProteccion, dmProteccion.texto AS PEEtapa5, " & _
                            "NivelRiesgo.colorNivel AS colorNivel, EstudioAmenaza.idEstudioAmenaza, " & _
                            "EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible, EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido, " & _
                            "EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento, RangosPorcentajeCumplimientoPEyRR.idRangoporcentajeCumplimiento, " & _
                            "RangosPorcentajeCumplimientoPEyRR.DescripcionRangoPorcentajeCumplimiento, RangosPorcentajeCumplimientoPEyRR.idProteccionExistente, " & _
                            "dmCumplimiento.Texto AS PEEtapa7, nrProteccion.colorNivel AS colorPEEtapa7, " & _
                            "RangosPorcentajeCumplimientoPEyRR.idRiesgoResidual, dmRREtapa7.Texto AS RREtapa7, nrResidual.colorNivel AS colorRREtapa7, Sitio.idSitio, " & _
                            "SitioCheckList.idSitioSeleccionado, OpinionPruebas.opinion, dbo.fn_HallazgosAuditoria(@idEstudio, '040407', SitioCheckList.idSitioSeleccionado, " & _
                            "EstudioAmenaza.idEstudioAmenaza, NULL) AS hallazgo, dbo.fn_RiesgoResidual(ProtExistenteRiesgoResidual.valorProteccion, Amenaza.idAmenaza, @idEstudio, 'C') AS colorPEEtapa5, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " & _
                            "FROM EstudioAmenaza " & _
                            "INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " & _
                            "INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo " & _
                            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo " & _
                            "AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " & _
                            "INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa " & _
                            "AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " & _
                            "INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion " & _
                            "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RiesgoInherenteEmpresa.idDescripcion " & _
                            "INNER JOIN DescripcionModificada AS dmProteccion ON dmProteccion.idDescripcion = ProtExistenteRiesgoResidualEmpresa.idDescripcionPE " & _
                            "INNER JOIN DescripcionModificada dmResidual ON dmResidual.idDescripcion = ProtExistenteRiesgoResidualEmpresa.idDescripcionRR " & _
                            "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel " & _
                            "INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel " & _
                            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " & _
                            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " & _
                            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " & _
                            "INNER JOIN DescripcionModificada AS dmCumplimiento ON dmCumplimiento.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE " & _
                            "INNER JOIN DescripcionModificada AS dmRREtapa7 ON dmRREtapa7.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
                            "INNER JOIN NivelRiesgo AS nrProteccion ON  nrProteccion.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " & _
                            "INNER JOIN NivelRiesgo nrResidual ON nrResidual.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " & _
                            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " & _
                            "LEFT JOIN OpinionPruebas ON OpinionPruebas.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                                "AND OpinionPruebas.idEtapa = '040407' " & _
                                "AND OpinionPruebas.idEstudio = @idEstudio " & _
                            "WHERE EstudioAmenaza.idEstudio = @idEstudio " & _
                            "AND EstudioAmenaza.idEmpresa = @idEmpresa " & _
                            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' " & _
                            "AND EstudioAmenaza.seleccion = 1 " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) "


        ' The hallazgo and colorPEEtapa5 columns come from the scalar database functions
        ' fn_HallazgosAuditoria and fn_RiesgoResidual, evaluated for each row. @idEstudio is read
        ' inside both calls, and the literal passed to the first is the same stage literal used by
        ' the other filters.
        Dim parameters() As CmdParameter = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)
        parameters(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        Dim dsResultado As DataSet = New DataSet()

        ' No ORDER BY is given, so rows for different sites and threats arrive in no fixed order.
        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Counts how often each reason was attached to answers at this stage, optionally narrowed to
    ''' one selected site, one study area and one reason. idSitio, idEstudioArea and idMotivo each
    ''' become DBNull when empty and then stop filtering. porcentaje is returned as an empty string
    ''' here, whereas ResumenCantidadMotivos returns it as the integer 0, so the column type differs
    ''' between the two methods.
    ''' </summary>
    Public Function CantidadMotivos(ByVal idEstudio As Integer, ByVal idSitio As String, Optional ByVal idEstudioArea As String = "", Optional ByVal idMotivo As String = "") As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The inner query counts reasons per reason and per site. The outer query sums those
        ' counts per study area and reason. With no area filter, the same reason appears once per
        ' study area, and idEstudioArea is not in the output to tell the rows apart. Example:
        ' reason 7 used 2 times at one site and 3 times at another site of the same area gives one
        ' row with Veces 5.
        Dim Sql As String = "  SELECT  idMotivoIoNC,Motivo, sum(Veces) as Veces, '' as porcentaje  " & _
                            " FROM  ( " & _
                            " SELECT MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo, Sitio.idSitio, SitioCheckList.idSitioSeleccionado, " & _
                            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio, " & _
                            "Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces, 0 AS porcentaje, Sitio.idEstudioArea " & _
                            "FROM Sitio INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN EstudioArea ON EstudioArea.idEstudioArea = Sitio.idEstudioArea " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " & _
                            "INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON Zonageografica.idZona = Sitio.idZona " & _
                            "WHERE Sitio.idEstudio = @idEstudio " & _
                            "AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND MotivosIncumplimientoONoConformidad.idEtapa = '040407' " & _
                            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " & _
                            "AND EstudioArea.idEstudio = @idEstudio " & _
                            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) " & _
                            "AND NoConformidadPruebaSustantiva.idMotivo = IsNull(@idMotivo, NoConformidadPruebaSustantiva.idMotivo) " & _
                            "GROUP BY MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo, " & _
                            "Sitio.idSitio, SitioCheckList.idSitioSeleccionado, LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, ''), Sitio.idEstudioArea " & _
                            ") AS idMotivoIoNC  " & _
                            " WHERE idEstudioArea = isnull(@idEstudioArea,idEstudioArea)   " & _
                            " GROUP BY idEstudioArea,idMotivoIoNC,Motivo "

        ' Upper bound 3 gives four slots. The area filter is applied twice, inside and outside the
        ' derived table. Since both places read the same parameter, either one alone would give
        ' the same rows.
        Dim parameters() As CmdParameter = New CmdParameter(3) {}
        ' No company parameter is bound. The count is scoped only by the study and the stage
        ' literal, on both the site and the reason catalog.
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        parameters(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))
        parameters(3) = New CmdParameter("@idMotivo", IIf(idMotivo = "", DBNull.Value, idMotivo))

        Dim dsResultado As DataSet = New DataSet

        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado

    End Function

    ''' <summary>
    ''' Counts reason attachments for the whole study at this stage. For each reason, Veces equals
    ''' the sum of the Veces values that CantidadMotivos returns for that reason with no site, area
    ''' or reason filter. Both apply the same joins and the same study and stage filters, and the
    ''' IsNull tests there only restate join conditions. A reason never attached does not appear,
    ''' because the joins are inner.
    ''' </summary>
    Public Function ResumenCantidadMotivos(ByVal idEstudio As Integer) As DataSet


        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Counts reason uses across the whole study at this stage, one row per reason with no
        ' split by site or area. porcentaje is an integer 0 placeholder.
        Dim Sql As String = "SELECT MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo, " & _
                            "Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces, 0 AS porcentaje " & _
                            "FROM Sitio INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " & _
                            "INNER JOIN EstudioArea ON EstudioArea.idEstudioArea = Sitio.idEstudioArea " & _
                            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
                            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " & _
                            "INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " & _
                            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
                            "LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                            "LEFT JOIN ZonaGeografica ON Zonageografica.idZona = Sitio.idZona " & _
                            "WHERE Sitio.idEstudio = @idEstudio " & _
                            "AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio " & _
                            "AND Sitio.idEtapa = '040407' " & _
                            "AND MotivosIncumplimientoONoConformidad.idEtapa = '040407' " & _
                            "AND EstudioArea.idEstudio = @idEstudio " & _
                            "GROUP BY MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo "

        ' The outer joins to Oficina and ZonaGeografica do not filter attachments. The inner joins
        ' to EstudioArea and AreaOrganizacional drop attachments whose site lacks a study area or
        ' area row, exactly as in CantidadMotivos.
        Dim parameters() As CmdParameter = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        Dim dsResultado As DataSet = New DataSet

        ' The result has no ORDER BY, so the reasons arrive in no fixed order.
        db.ExecuteQuery(dsResultado, Sql, CommandType.Text, parameters)

        Return dsResultado


    End Function

End Class
End Namespace
