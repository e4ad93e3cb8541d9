Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Data access for EstudioAmenaza, the table that links one threat (Amenaza) to one study
    ''' (Estudio). Most reads follow one pattern: run parameterized SQL into an untyped DataSet,
    ''' then merge its first table into a typed LogicaNegocio dataset. Methods that take an
    ''' IDataBase run on the caller's instance. The others locate their own through
    ''' LocalizadorAccesoDatos, so their work is not grouped with anything the caller does on
    ''' another instance.
    ''' </summary>
    Public Class DaoEstudioAmenaza
        Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza


        ''' <summary>
        ''' Saving never inserts. The row must already exist, created through InsertarAmenaza. If
        ''' idEstudioAmenaza matches nothing, the UPDATE changes no row and still returns that id.
        ''' </summary>
        Public Function GuardarEstudioAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.GuardarEstudioAmenaza
            ' GuardarEstudioAmenaza passes the caller's db straight through to the private update.
            ' The UPDATE therefore runs on the same instance as the caller's other work, such as
            ' an earlier InsertarAmenaza on that db that created the row and wrote its id back.
            ' The integer that comes back is the id taken from the dataset row, not a count of
            ' rows changed.
            Return ActualizarEstudioAmenaza(estudioAmenaza, db)
        End Function

        ''' <summary>
        ''' Only the first row of TblEstudioAmenaza is written. Any further rows in the dataset are
        ''' ignored, and an empty table fails on the first index.
        ''' </summary>
        Private Function ActualizarEstudioAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza, ByVal db As IDataBase) As Integer
            ' Each save overwrites all nine listed columns from the first typed row, so a field
            ' the caller never set is still written. It is not kept from the database. Columns
            ' outside this SET list keep their stored values: seleccion, tieneControl, the
            ' after-controls ids, the monitoring and audit columns, and the cost figures. Those
            ' have their own update methods further down.
            Dim sql As String = "UPDATE EstudioAmenaza SET idEmpresa = @idEmpresa, idEstudio = @idEstudio, idAmenaza = @idAmenaza, valorTotalActivo = @valorTotalActivo, consecuenciaOrganizacion = @consecuenciaOrganizacion, idFrecuencia = @idFrecuencia, idRango = @idRango, idTipoRiesgo = @idTipoRiesgo, idRiesgoInherente = @idRiesgoInherente WHERE idEstudioAmenaza = @idEstudioAmenaza"
            ' The array has ten slots, indices 0 to 9, one for each @ name in the statement. Each
            ' slot is filled exactly once below, so a column added to the SET list needs a bigger
            ' array and one more parameter.
            Dim prm(9) As CmdParameter
            ' This is the WHERE key. The row normally holds the id that InsertarAmenaza returned
            ' and wrote back into the same typed row. The statement updates a single row because
            ' the match is on idEstudioAmenaza, not on the threat and study pair.
            prm(0) = New CmdParameter("@idEstudioAmenaza", estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
            prm(1) = New CmdParameter("@idEmpresa", estudioAmenaza.TblEstudioAmenaza(0).idEmpresa)
            prm(2) = New CmdParameter("@idEstudio", estudioAmenaza.TblEstudioAmenaza(0).idEstudio)
            prm(3) = New CmdParameter("@idAmenaza", estudioAmenaza.TblEstudioAmenaza(0).idAmenaza)
            ' Together with idEmpresa, idEstudio and idAmenaza above, this value is copied from
            ' the row as it stands. Only the four optional lookup ids below get the zero check.
            prm(4) = New CmdParameter("@consecuenciaOrganizacion", estudioAmenaza.TblEstudioAmenaza(0).consecuenciaOrganizacion)
            ' Zero in the row means "nothing chosen" and is written as NULL. The read methods turn
            ' NULL back into 0 with ISNULL, so a row that is saved and loaded again keeps 0.
            ' idRiesgoInherente is nulled here too, but no read in this class wraps it in ISNULL.
            ' Joins on it drop the threat instead.
            If estudioAmenaza.TblEstudioAmenaza(0).idFrecuencia = 0 Then
                ' DBNull.Value is the ADO.NET marker for an SQL NULL. The stored column therefore
                ' holds NULL, not 0, whenever no frequency was chosen.
                prm(5) = New CmdParameter("@idFrecuencia", DBNull.Value)
            Else
                prm(5) = New CmdParameter("@idFrecuencia", estudioAmenaza.TblEstudioAmenaza(0).idFrecuencia)
            End If

            ' For example, a row with idFrecuencia 3 and idRango 0 stores 3 and NULL.
            ' ConsultarEstudioAmenazaPoridEstudioAmenaza then returns idFrecuencia 3 and idRango
            ' 0, so the screen sees the same values it saved.
            If estudioAmenaza.TblEstudioAmenaza(0).idRango = 0 Then
                prm(6) = New CmdParameter("@idRango", DBNull.Value)
            Else
                prm(6) = New CmdParameter("@idRango", estudioAmenaza.TblEstudioAmenaza(0).idRango)
            End If

            ' idTipoRiesgo follows the same rule. ConsultarEstudioAmenazaPoridEstudioAmenaza and
            ' its ConDb variant read it back through ISNULL as 0.
            If estudioAmenaza.TblEstudioAmenaza(0).idTipoRiesgo = 0 Then
                prm(7) = New CmdParameter("@idTipoRiesgo", DBNull.Value)
            Else
                prm(7) = New CmdParameter("@idTipoRiesgo", estudioAmenaza.TblEstudioAmenaza(0).idTipoRiesgo)
            End If

            ' With NULL stored, idRiesgoInherente no longer matches any RiesgoInherente row. The
            ' threat is then missing from reads that join on it, including
            ' ConsultarAmenazasAndRiesgoInherentePorEstudio, the SAPE category views, the
            ' comparison reads and the cost-effectiveness reads.
            If estudioAmenaza.TblEstudioAmenaza(0).idRiesgoInherente = 0 Then
                prm(8) = New CmdParameter("@idRiesgoInherente", DBNull.Value)
            Else
                prm(8) = New CmdParameter("@idRiesgoInherente", estudioAmenaza.TblEstudioAmenaza(0).idRiesgoInherente)
            End If

            ' valorTotalActivo and consecuenciaOrganizacion are written as the row holds them,
            ' with no zero-to-NULL mapping. A 0 here is stored as 0.
            prm(9) = New CmdParameter("@valorTotalActivo", estudioAmenaza.TblEstudioAmenaza(0).valorTotalActivo)


            ' The command runs on the db passed in, so it belongs to whatever unit of work that
            ' instance carries. The affected-row count is not read, so an id that matches nothing
            ' raises no error here.
            db.ExecuteCommand(sql, CommandType.Text, prm)
            ' The returned id is the one passed in, not a value read back from the database. It is
            ' returned whether or not a row was updated.
            Return estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza
        End Function

        ''' <summary>
        ''' Lists the threats of one study with their before-controls frequency and range, 0
        ''' standing for not chosen. A threat qualifies only through a category selected for the
        ''' study that also has a RiesgoAmenazaEstudio link for that threat's RiesgoAmenaza row. The
        ''' DataSet is built on an IDataBase from the locator, not on one passed in by the caller.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaPoridEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudio
            ' CType converts the locator's result to IDataBase. If the registered service does not
            ' implement that interface, the conversion throws InvalidCastException before any SQL
            ' runs.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' A threat reaches EstudioCategoria through every risk category it belongs to, so the
            ' joins can repeat it. DISTINCT keeps one row per threat per study. Only categories
            ' marked seleccionCategoria = 1 for this study let a threat through.
            Dim sql As String = "SELECT DISTINCT EstudioAmenaza.idEstudioAmenaza, EstudioAmenaza.idAmenaza," + _
                                                " EstudioAmenaza.idEstudio, Amenaza.descripcionAmenaza," + _
                                                " ISNULL(EstudioAmenaza.idFrecuencia,0) AS idFrecuencia, ISNULL(EstudioAmenaza.idRango,0) AS idRango" + _
                                                " FROM EstudioAmenaza" + _
                                                " INNER JOIN Amenaza" + _
                                                " ON EstudioAmenaza.idAmenaza= Amenaza.idAmenaza" + _
                                                " INNER JOIN RiesgoAmenaza" + _
                                                " ON RiesgoAmenaza.idAmenaza = Amenaza.idAmenaza" + _
                                                " INNER JOIN CategoriaRiesgo" + _
                                                " ON CategoriaRiesgo.idCategoriaRiesgo = RiesgoAmenaza.idCategoriaRiesgo" + _
                                                " INNER JOIN EstudioCategoria" + _
                                                " ON EstudioAmenaza.idEstudio = EstudioCategoria.idEstudio" + _
                                                " AND CategoriaRiesgo.idCategoriaRiesgo = Estudiocategoria.idCategoriaRiesgo" + _
                                                " INNER JOIN RiesgoAmenazaEstudio" + _
                                                " ON RiesgoAmenazaEstudio.idEstudioCategoria = EstudioCategoria.idEstudioCategoria" + _
                                                " AND RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza" + _
                                                " WHERE EstudioAmenaza.idEstudio = @idEstudio AND EstudioCategoria.seleccionCategoria = 1" + _
                                                " ORDER BY EstudioAmenaza.idAmenaza"
            ' The typed dataset starts empty and is filled only by the Merge below. dsTmp exists
            ' just to receive the raw query result.
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            ' The parameter name must match @idEstudio in the SQL text exactly, since that name is
            ' how the placeholder is bound.
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The query result lands in dsTmp. Only its first table, Tables(0), is read
            ' afterwards.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' DataTable.Merge adds any result column that TblEstudioAmenaza lacks, because the
            ' default MissingSchemaAction is Add. Typed columns the query does not return stay
            ' DBNull. If the typed table defines a primary key, rows with the same key are folded
            ' into one instead of appended. An empty result leaves the typed table empty.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Report form of the study's threats, with the text of each treatment alternative attached
        ''' through EstudioAmenazaAlternativa, AlternativaTratamiento and DescripcionModificada. The
        ''' signature returns DataSet, but the object returned is the typed DsEstudioAmenaza built
        ''' below, so callers may cast it back.
        ''' </summary>
        Public Function ReporteEstudioAmenazaPoridEstudio(ByVal idEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ReporteEstudioAmenazaPoridEstudio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Unlike ConsultarEstudioAmenazaPoridEstudio there is no DISTINCT, and each treatment
            ' alternative adds rows. A threat in 2 selected categories with 3 alternatives comes
            ' back 6 times, once for each category and DescripcionModificada text. A threat with
            ' no alternative is left out by the inner joins.
            Dim sql As String = "SELECT EstudioAmenaza.idEstudioAmenaza, EstudioAmenaza.idAmenaza, EstudioAmenaza.idEstudio, Amenaza.descripcionAmenaza, Amenaza.detalleAmenaza, DescripcionModificada.texto " + _
                                                    "FROM EstudioAmenaza INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza= Amenaza.idAmenaza " + _
                                                    "INNER JOIN RiesgoAmenaza ON RiesgoAmenaza.idAmenaza = Amenaza.idAmenaza INNER JOIN CategoriaRiesgo " + _
                                                    "ON CategoriaRiesgo.idCategoriaRiesgo = RiesgoAmenaza.idCategoriaRiesgo INNER JOIN EstudioCategoria " + _
                                                    "ON EstudioAmenaza.idEstudio = EstudioCategoria.idEstudio AND CategoriaRiesgo.idCategoriaRiesgo = Estudiocategoria.idCategoriaRiesgo " + _
                                                    "INNER JOIN RiesgoAmenazaEstudio ON RiesgoAmenazaEstudio.idEstudioCategoria = EstudioCategoria.idEstudioCategoria " + _
                                                    "AND RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza" + _
                                                " INNER JOIN EstudioAmenazaAlternativa ON EstudioAmenazaAlternativa.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza" + _
                                                " INNER JOIN AlternativaTratamiento ON AlternativaTratamiento.idAlternativa = EstudioAmenazaAlternativa.idAlternativa" + _
                                                " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = AlternativaTratamiento.idDescripcion" + _
                                                " WHERE EstudioAmenaza.idEstudio = @idEstudio AND EstudioCategoria.seleccionCategoria = 1" + _
                                                    " ORDER BY Amenaza.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The rows come ordered by Amenaza.idAmenaza, so every alternative row of one threat
            ' is adjacent in the result. That lets a report group them without sorting again.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Merging into the typed table keeps one row per key only if TblEstudioAmenaza defines
            ' a key. Without one, the repeated threat rows above are all kept.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' Loads one EstudioAmenaza row together with its threat's description and detail. The
        ''' columns match what ActualizarEstudioAmenaza writes: idEmpresa, idEstudio, idAmenaza and
        ''' consecuenciaOrganizacion as stored, and frecuencia, rango and tipo de riesgo as 0 when
        ''' NULL. valorTotalActivo and idRiesgoInherente are not selected, so in the merged row they
        ''' hold whatever the typed table gives columns that were never filled.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Comma-separated tables with the matching WHERE condition act as an inner join. A
            ' threat id with no Amenaza row returns nothing.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.idEmpresa, ea.idEstudio, " + _
                                         "ea.idAmenaza, ea.consecuenciaOrganizacion, ISNULL(ea.idFrecuencia,0)as idFrecuencia, " + _
                                         "ISNULL(ea.idRango,0) as idRango, ISNULL(ea.idTipoRiesgo,0) as idTipoRiesgo, a.descripcionAmenaza,a.detalleAmenaza " + _
                                         "FROM EstudioAmenaza ea, Amenaza a  " + _
                                         "WHERE ea.idEstudioAmenaza = @idEstudioAmenaza " + _
                                         "AND ea.idAmenaza = a.idAmenaza "


            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' An id with no EstudioAmenaza row, or one whose threat has no Amenaza row, leaves
            ' TblEstudioAmenaza empty. Code that then reads TblEstudioAmenaza(0), such as
            ' ActualizarEstudioAmenaza, fails on that index.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Creates the link between one threat and one study and returns its new identity. Only
        ''' idAmenaza, idEstudio, idEmpresa and idUsuario are supplied, so every other column starts
        ''' with its database default until a later update fills it. Callers can first ask
        ''' ContarAmenazaEnEstudioAmenazaPorEstudio on the same db whether the pair already exists,
        ''' since this INSERT itself does not check.
        ''' </summary>
        Public Function InsertarAmenaza(ByVal fila As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.InsertarAmenaza
            ' The INSERT and the SELECT go as one batch. SCOPE_IDENTITY() gives the identity
            ' created by this INSERT in this scope, not one created by a trigger on another table.
            Dim sql As String = "INSERT INTO EstudioAmenaza (idAmenaza, idEstudio, idEmpresa, idUsuario) " + _
                                " VALUES (@id, @idEstudio, @idEmpresa, @idUsuario) SELECT SCOPE_IDENTITY(); "

            ' There are four slots, indices 0 to 3, one for each placeholder in the VALUES list.
            Dim prm(3) As CmdParameter

            ' The parameter is named @id but carries idAmenaza, the threat id, not the new row id.
            prm(0) = New CmdParameter("@id", fila.idAmenaza)
            ' idEstudio and idEmpresa are copied from the same row. Both later scope the reads,
            ' idEstudio in the study filters and idEmpresa in the company-text joins on
            ' RiesgoInherenteEmpresa and similar tables.
            prm(1) = New CmdParameter("@idEstudio", fila.idEstudio)
            prm(2) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            ' idUsuario records who created the link. ActualizarUsuarioDeEstudioAmenaza can change
            ' it later.
            prm(3) = New CmdParameter("@idUsuario", fila.idUsuario)

            ' SCOPE_IDENTITY() returns a numeric value, so CInt narrows it to Integer. An identity
            ' beyond the Integer range makes this conversion fail.
            Dim idEstudioAmenaza As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, prm))
            ' The new id is written back into the caller's row, so later calls using the same row
            ' in the same unit of work can refer to it.
            fila.idEstudioAmenaza = idEstudioAmenaza
            ' This is the same value now held in fila.idEstudioAmenaza, so callers may use either
            ' one.
            Return idEstudioAmenaza
        End Function

        ''' <summary>
        ''' Counts the rows that link this threat to this study. 0 means the threat is not in the
        ''' study yet; more than 1 means the pair is repeated.
        ''' </summary>
        Public Function ContarAmenazaEnEstudioAmenazaPorEstudio(ByVal id As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ContarAmenazaEnEstudioAmenazaPorEstudio
            ' Without GROUP BY, COUNT(*) returns exactly one row even when nothing matches.
            ' ExecuteScalar therefore gets a number, for example 0 for a pair never inserted, and
            ' not an empty result.
            Dim sql As String = "SELECT COUNT(*) FROM EstudioAmenaza WHERE idAmenaza = @idAmenaza AND idEstudio = @idEstudio"
            Dim prn(1) As CmdParameter
            prn(0) = New CmdParameter("@idAmenaza", id)
            prn(1) = New CmdParameter("@idEstudio", idEstudio)
            ' In SQL Server COUNT(*) yields an int, so CInt here only unboxes the value and cannot
            ' overflow.
            Return CInt(db.ExecuteScalar(sql, CommandType.Text, prn))
        End Function

        ''' <summary>
        ''' Removes one threat from one study using the caller's db. Rows in link tables that refer
        ''' to this idEstudioAmenaza, such as EstudioAmenazaArea, EstudioAmenazaSegmento or
        ''' EstudioAmenazaAlternativa, are not deleted by this statement. What the delete does with
        ''' them depends on the database's constraints.
        ''' </summary>
        Public Sub EliminarAmenaza(ByVal amenaza As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.EliminarAmenaza
            ' Deletes by threat and study, not by idEstudioAmenaza, so every row of that pair is
            ' removed. The row's idEstudioAmenaza is not used.
            Dim sql As String = "DELETE FROM EstudioAmenaza WHERE idAmenaza = @idAmenaza AND idEstudio = @idEstudio"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idAmenaza", amenaza.idAmenaza)
            prm(1) = New CmdParameter("@idEstudio", amenaza.idEstudio)
            ' The rows-affected count is not read, so deleting a pair that does not exist passes
            ' without error.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Lists the threats of a study that reach it through a selected category, each with its
        ''' inherent risk value, the company's text for that risk, the level colour and the
        ''' seleccion flag. The seleccion value shown here is the one
        ''' ActualizarEstudioAmenazaConAmenazasSeleccionadas writes back.
        ''' </summary>
        Public Function ConsultarAmenazasAndRiesgoInherentePorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasAndRiesgoInherentePorEstudio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The inner joins keep only threats that have an inherent risk with a company
            ' description for ea.idEmpresa. A threat whose idRiesgoInherente is NULL is left out.
            ' seleccion is mapped from NULL to 0 so the caller always gets a bit value.
            Dim sql As String = "SELECT DISTINCT EstudioAmenaza.idAmenaza, Amenaza.descripcionAmenaza, " +
                                "RiesgoInherente.valorRiesgoInherente AS RiesgoInherente, " +
                                "DescripcionModificada.texto AS descripcionRiesgoInherente, " +
                                "NivelRiesgo.colorNivel, " +
                                "ISNULL(EstudioAmenaza.seleccion, 0) AS seleccion, " +
                                "EstudioAmenaza.idEstudioAmenaza, Amenaza.idAmenaza " +
                                "FROM EstudioAmenaza " +
                                "INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " +
                                "INNER JOIN RiesgoAmenaza ON RiesgoAmenaza.idAmenaza = Amenaza.idAmenaza " +
                                "INNER JOIN CategoriaRiesgo ON CategoriaRiesgo.idCategoriaRiesgo = RiesgoAmenaza.idCategoriaRiesgo " +
                                "INNER JOIN EstudioCategoria ON EstudioAmenaza.idEstudio = EstudioCategoria.idEstudio AND CategoriaRiesgo.idCategoriaRiesgo = Estudiocategoria.idCategoriaRiesgo " +
                                "INNER JOIN RiesgoAmenazaEstudio ON RiesgoAmenazaEstudio.idEstudioCategoria = EstudioCategoria.idEstudioCategoria AND RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza " +
                                "INNER JOIN RiesgoInherente ON RiesgoInherente.idRiesgo = EstudioAmenaza.idRiesgoInherente " +
                                "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND " +
                                "RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " +
                                "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel " +
                                "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RiesgoInherenteEmpresa.idDescripcion " +
                                "WHERE EstudioAmenaza.idEstudio = @idEstudio AND EstudioCategoria.seleccionCategoria = 1 ORDER BY Amenaza.idAmenaza "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEmpresa", idEmpresa)
            prm(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' DISTINCT folds the repeats that the category joins produce, so TblEstudioAmenaza
            ' gets one row per threat, ordered by threat id.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Writes only the seleccion flag of one link and leaves every evaluation column as it is.
        ''' It runs on the caller's db, and the id returned is the row's own, not read back.
        ''' </summary>
        Public Function ActualizarEstudioAmenazaConAmenazasSeleccionadas(ByVal amenaza As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarEstudioAmenazaConAmenazasSeleccionadas
            ' seleccion is the flag many reads here filter on with seleccion = 1.
            Dim sql As String = "UPDATE EstudioAmenaza SET seleccion = @seleccion WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", amenaza.idEstudioAmenaza)
            ' A link never passed through here keeps whatever seleccion it had, possibly NULL.
            ' NULL = 1 is not true in SQL, so such a threat drops out of every read that filters
            ' on seleccion = 1.
            prm(1) = New CmdParameter("@seleccion", amenaza.seleccion)
            db.ExecuteCommand(sql, CommandType.Text, prm)
            Return amenaza.idEstudioAmenaza
        End Function

        ''' <summary>
        ''' Same read as ConsultarEstudioAmenazaPoridEstudioAmenaza without detalleAmenaza, run on
        ''' the caller's IDataBase.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaPoridEstudioAmenazaConDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenazaConDb
            ' The column list matches ConsultarEstudioAmenazaPoridEstudioAmenaza except for
            ' a.detalleAmenaza. In the merged row, detalleAmenaza therefore stays unfilled.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.idEmpresa, ea.idEstudio, " + _
                                         "ea.idAmenaza, ea.consecuenciaOrganizacion, ISNULL(ea.idFrecuencia,0)as idFrecuencia, " + _
                                         "ISNULL(ea.idRango,0) as idRango, ISNULL(ea.idTipoRiesgo,0) as idTipoRiesgo, a.descripcionAmenaza " + _
                                         "FROM EstudioAmenaza ea, Amenaza a  " + _
                                         "WHERE ea.idEstudioAmenaza = @idEstudioAmenaza " + _
                                         "AND ea.idAmenaza = a.idAmenaza "


            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' Because it runs on the caller's db, this read can follow an insert or update made
            ' earlier on that same instance within the caller's work.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Finds the link for one study and threat pair. If the pair is stored more than once, one
        ''' row comes back per link, ordered by threat id. ContarAmenazaEnEstudioAmenazaPorEstudio
        ''' gives that same count as a number.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaPoridEstudioAndIdAmenaza(ByVal idEstudio As Integer, ByVal idAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAndIdAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' idFrecuencia and idRango are returned without ISNULL, so they may hold DBNull,
            ' unlike the other reads that return 0. Callers must test for it before reading.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, ea.idAmenaza, ea.idEstudio, a.descripcionAmenaza,ea.idFrecuencia, " + _
                                "ea.idRango " + _
                                "FROM EstudioAmenaza ea, Amenaza a WHERE ea.idEstudio = @idEstudio AND ea.idAmenaza=@idAmenaza AND ea.idAmenaza=a.idAmenaza " + _
                                "ORDER BY a.idAmenaza"

            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            prm(1) = New CmdParameter("@idAmenaza", idAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' An empty result means the threat is not in the study. That is the same case in which
            ' ContarAmenazaEnEstudioAmenazaPorEstudio returns 0.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Lists the selected threats of the study, seleccion = 1, that still belong to a selected
        ''' category, with their detail and current after-controls frequency and range. The subquery
        ''' is correlated on ea.idEstudio, so the category check looks only at categories of the
        ''' same study.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioQuePasanACuatro(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasPorIdEstudioQuePasanACuatro
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The category check uses IN instead of joins, so a threat in several selected
            ' categories still appears once. Only threats with seleccion = 1 are returned, and
            ' missing after-controls frequency or range are returned as 0.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, ea.idAmenaza, ea.idEstudio, a.descripcionAmenaza,a.detalleAmenaza,ea.seleccion, " +
                                "ISNULL(ea.idFrecuenciaDDControles,0)AS  idFrecuenciaDDControles,ISNULL(ea.idRangoDDControles,0) AS idRangoDDControles " +
                                "FROM EstudioAmenaza ea, Amenaza a WHERE ea.idEstudio = @idEstudio AND ea.idAmenaza=a.idAmenaza AND ea.seleccion = 1 " +
                                "AND a.idAmenaza IN (SELECT RiesgoAmenaza.idAmenaza FROM RiesgoAmenaza INNER JOIN RiesgoAmenazaEstudio ON RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza " +
                                "INNER JOIN  EstudioCategoria ON EstudioCategoria.idEstudioCategoria = RiesgoAmenazaEstudio.idEstudioCategoria WHERE EstudioCategoria.idEstudio = ea.idEstudio AND EstudioCategoria.seleccionCategoria = 1) " +
                                "ORDER BY a.idAmenaza"

            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' One row per threat, ordered by a.idAmenaza. An idFrecuenciaDDControles or
            ' idRangoDDControles of 0 means that value of the after-controls evaluation has not
            ' been saved yet.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Sets the flag that splits a study's threats. tieneControl = 1 sends a threat to the
        ''' cost, monitoring and average reads, and tieneControl = 0 to
        ''' ConsultarAmenazasSinControles. It runs on the caller's db.
        ''' </summary>
        Public Sub ActualizarHayControl(ByVal idEstudioAmenaza As Integer, ByVal tieneControl As Boolean, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarHayControl
            ' tieneControl is filtered on with = 1 in the cost and monitoring reads and with = 0
            ' in ConsultarAmenazasSinControles.
            Dim sql As String = "UPDATE EstudioAmenaza SET tieneControl = @tieneControl WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' The value is passed as a Boolean. With a bit column, True is stored as 1 and False
            ' as 0, which is what the = 1 and = 0 filters compare against.
            prm(1) = New CmdParameter("@tieneControl", tieneControl)
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub


        ''' <summary>
        ''' Saves the existing protection chosen for one threat. The row comes from
        ''' DsEvaluacionProteccionOfrecida, not DsEstudioAmenaza, and only its idEstudioAmenaza and
        ''' idProteccionEmpresa are read. It runs on the caller's db.
        ''' </summary>
        Public Function ActualizarProteccionExistenteAndRiesgoResidualEstudioAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow, ByVal db As IDataBase) As Object Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarProteccionExistenteAndRiesgoResidualEstudioAmenaza
            ' Only the protection id is stored. The residual risk is derived on reading from the
            ' same ProtExistenteRiesgoResidualEmpresa row (idDescripcionRR) or from
            ' RiesgoResidual. A 0 id is stored as NULL, and every join through idProteccionEmpresa
            ' then drops the threat.
            Dim sql As String = "UPDATE EstudioAmenaza SET idProteccionEmpresa = @idProteccionEmpresa WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", estudioAmenaza.idEstudioAmenaza)
            ' A 0 protection id is stored as NULL and reads as "no protection yet".
            If estudioAmenaza.idProteccionEmpresa = 0 Then
                prm(1) = New CmdParameter("@idProteccionEmpresa", DBNull.Value)
            Else
                prm(1) = New CmdParameter("@idProteccionEmpresa", estudioAmenaza.idProteccionEmpresa)
            End If
            ' No rows-affected check is made, so the id below is returned whether or not a row
            ' with that key existed.
            db.ExecuteCommand(sql, CommandType.Text, prm)
            ' The Integer id is returned boxed as Object to match the interface signature.
            Return estudioAmenaza.idEstudioAmenaza
        End Function

        ''' <summary>
        ''' Combines inherent risk and existing protection for the selected threats of one study
        ''' category. Threats without an inherent risk, a protection or the matching company texts
        ''' are left out by the joins.
        ''' </summary>
        Public Function ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' There are two colours. colorNivel comes from the inherent risk's level (ri.idNivel),
            ' and colorNivelRR from the protection's level (p.idNivel). The residual text (dm3) is
            ' the company row's idDescripcionRR. p.valorProteccion appears twice in the SELECT, so
            ' the raw result carries two columns holding the same value. There is no ORDER BY, so
            ' row order is not fixed.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, dm1.texto as descripcionRiesgoInherente,nr1.colorNivel as colorNivel, " + _
                                "p.valorProteccion, dm2.texto as proteccionExistente,p.valorProteccion, dm3.texto as riesgoResidual, nr2.colorNivel as colorNivelRR " + _
                                "FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie,RiesgoInherente ri, " + _
                                "DescripcionModificada dm1,NivelRiesgo nr1, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dm2,DescripcionModificada dm3, NivelRiesgo nr2 " + _
                                "WHERE(rae.idEstudioCategoria = @idEstudioCategoria) AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza " + _
                                "AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza AND ra.idAmenaza = a.idAmenaza AND ea.seleccion = 1 " + _
                                "AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idEmpresa  =ea.idEmpresa AND rie.idDescripcion = dm1.idDescripcion " + _
                                "AND ri.idNivel = nr1.idNivel AND ea.idProteccionEmpresa = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion " + _
                                "AND pe.idDescripcionRR = dm3.idDescripcion AND p.idNivel = nr2.idNivel"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Threats without an inherent risk or a saved protection are absent, so the typed
            ' table can hold fewer rows than the category's threat count.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' The inner query is the same selection as
        ''' ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo. The outer query adds the residual
        ''' value, text and colour from RiesgoResidual.
        ''' </summary>
        Public Function ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgoyCombinadoConRIyPE(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgoyCombinadoConRIyPE
            ' ValoresPEyRI.* passes every inner column through unchanged, and the outer query
            ' appends valorriesgoresidual, riesgoResidual and colorNivelRR. The inner query still
            ' lists dm3 and nr2 in FROM and joins them, but selects none of their columns, so they
            ' act only as filters. The outer colorNivelRR comes from RiesgoResidual.idNivel, not
            ' from the protection's level.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The residual risk is not stored on EstudioAmenaza. It is looked up in RiesgoResidual
            ' from the pair (valorRiesgoInherente, valorProteccion) that the inner query produces.
            ' For example, a threat with inherent value 4 and protection value 2 takes the
            ' RiesgoResidual row whose two values are 4 and 2. If no row has that pair, the threat
            ' drops out of the result. If two rows share the pair, the threat is listed twice.
            Dim sql As String = "  SELECT ValoresPEyRI.*,RiesgoResidual.valorriesgoresidual, descripcionModificada.texto AS riesgoResidual" & _
                                ",nivelriesgo.colorNivel AS colorNivelRR" & _
                                "  FROM " & _
                                " ( SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, dm1.texto as descripcionRiesgoInherente,nr1.colorNivel as colorNivel" & _
                                ", p.valorProteccion, dm2.texto as proteccionExistente" & _
                                " FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie,RiesgoInherente ri, " & _
                                "DescripcionModificada dm1,NivelRiesgo nr1, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dm2,DescripcionModificada dm3, NivelRiesgo nr2" & _
                                " WHERE(rae.idEstudioCategoria = @idEstudioCategoria) AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza" & _
                                " AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza AND ra.idAmenaza = a.idAmenaza AND ea.seleccion = 1" & _
                                " AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idEmpresa  =ea.idEmpresa AND rie.idDescripcion = dm1.idDescripcion" & _
                                " AND ri.idNivel = nr1.idNivel AND ea.idProteccionEmpresa = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion" & _
                                " AND pe.idDescripcionRR = dm3.idDescripcion AND p.idNivel = nr2.idNivel " & _
                                " ) as ValoresPEyRI " & _
                                " INNER JOIN dbo.RiesgoResidual ON " & _
                                " RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente AND RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion " & _
                                " INNER JOIN descripcionmodificada ON " & _
                                " RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion " & _
                                " INNER JOIN nivelriesgo ON  " & _
                                " RiesgoResidual.idNivel = nivelriesgo.idNivel "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            ' The typed table receives the combined rows. As in the other SAPE reads there is no
            ' ORDER BY, so rows may arrive in any order.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' Lists a study's threats whose saved protection has any value other than 1. Each row
        ''' carries the protection text (idDescripcionPE) and the colour of its level, ordered by
        ''' idEstudioAmenaza. The idProteccionEmpresa column returned is the one written by
        ''' ActualizarProteccionExistenteAndRiesgoResidualEstudioAmenaza.
        ''' </summary>
        Public Function ConsultarAmenazasConPEMayorDeUnoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasConPEMayorDeUnoPorIdEstudio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Rows whose protection value is exactly 1 are excluded; every other value passes. The
            ' inner joins also drop threats with no idProteccionEmpresa. There is no seleccion
            ' filter here.
            Dim sql As String = "SELECT ea.idAmenaza, ea.idEstudioAmenaza, a.descripcionAmenaza, ea.idProteccionEmpresa, dm.texto as proteccionExistente, " + _
                        "nr.colorNivel FROM EstudioAmenaza ea, ProtExistenteRiesgoResidualEmpresa perrEmp, " + _
                        "ProtExistenteRiesgoResidual perr, Amenaza a, DescripcionModificada dm, NivelRiesgo nr WHERE ea.idEstudio = @idEstudio AND perrEmp.idProteccionEmpresa = " + _
                        "ea.idProteccionEmpresa AND perrEmp.idProteccion = perr.idProteccion AND perrEmp.idDescripcionPE = dm.idDescripcion AND perr.idNivel = nr.idNivel " + _
                        "AND ea.idAmenaza= a.idAmenaza AND perr.valorProteccion <> 1 " + _
                        "ORDER BY ea.idEstudioAmenaza"

            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' With no threat above value 1, the typed table comes back empty rather than holding
            ' NULLs.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns the threats in one cell of the traffic-light grid, given its inherent risk value
        ''' and protection value. For example, 4 and 2 give the threats of the category whose
        ''' inherent value is 4 and whose existing protection is 2. This uses idProteccionEmpresa,
        ''' not the monitoring one.
        ''' </summary>
        Public Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Both values must match exactly. A call with 4 and 2 returns only threats whose
            ' inherent value is 4 and whose protection value is 2, and a pair outside the grid's
            ' range gives an empty table. Only selected threats (seleccion = 1) of the given study
            ' category count, and each row repeats the two values asked for.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, p.valorProteccion " + _
                                "FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie,RiesgoInherente ri, " + _
                                "ProtExistenteRiesgoResidualEmpresa pe,ProtExistenteRiesgoResidual p WHERE(rae.idEstudioCategoria = @idEstudioCategoria) AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio " + _
                                "AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza AND ra.idAmenaza = a.idAmenaza " + _
                                "AND ea.seleccion = 1 AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa AND rie.idRiesgo = ri.idRiesgo AND ri.valorRiesgoInherente = @valorRiesgoInherente " + _
                                "AND ea.idProteccionEmpresa = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND p.valorProteccion=@valorProteccion "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            prm(1) = New CmdParameter("@valorRiesgoInherente", valorRiesgoInherente)
            prm(2) = New CmdParameter("@valorProteccion", valorProteccion)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' One row comes back per matching threat, with no ORDER BY. The row count is the
            ' number of threats in that cell.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns a single column, valorProteccion. Every other typed column of the merged row
        ''' stays unfilled, so callers should read only that field.
        ''' </summary>
        Public Function ConsultarValorProteccionAmenazaPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarValorProteccionAmenazaPorIdEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Returns the existing protection value of one threat, or no row when
            ' idProteccionEmpresa is NULL.
            Dim sql As String = "SELECT perr.valorProteccion FROM EstudioAmenaza ea, " + _
                                "ProtExistenteRiesgoResidualEmpresa perrEmp, ProtExistenteRiesgoResidual perr " + _
                                "WHERE ea.idEstudioAmenaza = @idEstudioAmenaza AND perrEmp.idProteccionEmpresa = ea.idProteccionEmpresa AND perrEmp.idProteccion = perr.idProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' With no protection saved, the typed table is empty. Callers need to check the row
            ' count before reading index 0.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Loads the after-controls screen for one threat. Impact is reached from the
        ''' before-controls range (idRango, then RangoPerdidaEmpresa, then Impacto). Probability is
        ''' reached from the before-controls frequency (idFrecuencia, then
        ''' FrecuenciaOcurrenciaEmpresa, then Probabilidad). The inherent risk value comes from
        ''' idRiesgoInherente.
        ''' </summary>
        Public Function CargarEvaluacionAmenazaDespuesDeControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.CargarEvaluacionAmenazaDespuesDeControlesPorIdEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Loads the data for the after-controls evaluation: the current after-controls
            ' frequency and range (0 when unset), plus the impact and probability behind the
            ' before-controls evaluation. A threat without idFrecuencia, idRango or
            ' idRiesgoInherente returns no row.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.idEmpresa, ea.idEstudio,a.descripcionAmenaza, a.detalleAmenaza, ea.idAmenaza, " + _
                                         " ISNULL(ea.idFrecuenciaDDControles,0)as idFrecuenciaDDControles, ISNULL(ea.idRangoDDControles,0) as idRangoDDControles, i.valorImpacto as valorImpacto, p.valorProbabilidad as valorProbabilidad, " + _
                                         "ri1.valorRiesgoInherente as riesgoInherente " + _
                                         "FROM EstudioAmenaza ea, Amenaza a,FrecuenciaOcurrenciaEmpresa foe, Probabilidad p, RangoPerdidaEmpresa rpe,Impacto i,RiesgoInherente ri1  " + _
                                         "WHERE(ea.idEstudioAmenaza = @idEstudioAmenaza) AND ea.idAmenaza = a.idAmenaza  AND ri1.idRiesgo = ea.idRiesgoInherente " + _
                                         "AND ea.idFrecuencia = foe.idFrecuencia AND foe.idProbabilidad = p.idProbabilidad AND ea.idRango = rpe.idRango " + _
                                         "AND rpe.idImpacto = i.idImpacto"

            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Zero or one row, since the filter is on the EstudioAmenaza key. A row that does come
            ' back has idFrecuenciaDDControles and idRangoDDControles set to 0 if they were never
            ' saved.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' Writes the after-controls evaluation from the first row; 0 in any of the three ids is
        ''' stored as NULL.
        ''' </summary>
        Public Sub GuardarEvaluacionAmenazaDDControles(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.GuardarEvaluacionAmenazaDDControles
            ' Only the three after-controls columns are set. The before-controls ids written by
            ' ActualizarEstudioAmenaza stay unchanged, so both evaluations coexist on the same
            ' row.
            Dim sql As String = "UPDATE EstudioAmenaza SET idFrecuenciaDDControles = @idFrecuenciaDDControles, idRangoDDControles = @idRangoDDControles, " + _
                                            "idRiesgoDDControles = @idRiesgoDDControles WHERE idEstudioAmenaza = @idEstudioAmenaza"
            ' There are four parameters, the key plus three nullable ids, filled from the first
            ' row of the dataset. An empty TblEstudioAmenaza fails on index 0 before the command
            ' runs.
            Dim prm(3) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
            ' As in ActualizarEstudioAmenaza, 0 means not chosen. The readers map NULL back to 0
            ' with ISNULL.
            If estudioAmenaza.TblEstudioAmenaza(0).idFrecuenciaDDControles = 0 Then
                prm(1) = New CmdParameter("@idFrecuenciaDDControles", DBNull.Value)
            Else
                prm(1) = New CmdParameter("@idFrecuenciaDDControles", estudioAmenaza.TblEstudioAmenaza(0).idFrecuenciaDDControles)
            End If

            If estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles = 0 Then
                prm(2) = New CmdParameter("@idRangoDDControles", DBNull.Value)
            Else
                prm(2) = New CmdParameter("@idRangoDDControles", estudioAmenaza.TblEstudioAmenaza(0).idRangoDDControles)
            End If


            ' idRiesgoDDControles is the column that the comparison and cost reads join to
            ' RiesgoInherente. A NULL stored here keeps the threat out of
            ' ConsultarComparacionRiesgoAntesYDespuesControles and
            ' ConsultarAmenazasParaRealizarAnalisisCostoEfectividad.
            If estudioAmenaza.TblEstudioAmenaza(0).idRiesgoDDControles = 0 Then
                prm(3) = New CmdParameter("@idRiesgoDDControles", DBNull.Value)
            Else
                prm(3) = New CmdParameter("@idRiesgoDDControles", estudioAmenaza.TblEstudioAmenaza(0).idRiesgoDDControles)
            End If

            ' The command runs on the caller's db. No rows-affected check is made.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Puts each selected threat's frequency and loss range before controls next to those after
        ''' controls, each frequency with its text. The result is ordered by threat id. In T-SQL,
        ''' CONVERT to VARCHAR without a length uses 30 characters.
        ''' </summary>
        Public Function ConsultarComparacionFrecuenciaYRangoAntesYDespuesControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarComparacionFrecuenciaYRangoAntesYDespuesControles
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The loss range is returned as text, "valorInicial - valorFinal", so 1000 and 5000
            ' give "1000 - 5000". A NULL bound makes the whole text NULL. Threats without both a
            ' before and an after frequency and range are left out by the joins.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ea.idFrecuencia, dm1.texto as frecuenciaAC, ea.idFrecuenciaDDControles, dm2.texto as frecuenciaDC, " + _
                                "ea.idRango, (CONVERT (VARCHAR,rpe.valorInicial) + ' - '+ CONVERT(VARCHAR,rpe.valorFinal))as rangoPerdidaAC , ea.idRangoDDControles," + _
                                "(CONVERT (VARCHAR,rpe2.valorInicial) + ' - '+ CONVERT(VARCHAR,rpe2.valorFinal)) as rangoPerdidaDC" + _
                                " FROM  EstudioAmenaza ea, Amenaza a, FrecuenciaOcurrenciaEmpresa foe, DescripcionModificada dm1,FrecuenciaOcurrenciaEmpresa foe2, DescripcionModificada dm2, RangoPerdidaEmpresa rpe,RangoPerdidaEmpresa rpe2 " + _
                                "WHERE(ea.idEstudio = @idEstudio) AND ea.idAmenaza  = a.idAmenaza AND  ea.seleccion = 1 AND ea.idFrecuencia  =foe.idFrecuencia AND foe.idDescripcion  = dm1.idDescripcion " + _
                                "AND ea.idFrecuenciaDDControles  =foe2.idFrecuencia AND foe2.idDescripcion  = dm2.idDescripcion AND  ea.idRango  =rpe.idRango AND ea.idRangoDDControles  =rpe2.idRango " + _
                                "ORDER BY a.idAmenaza "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Only threats with all four ids set (before and after frequency, before and after
            ' range) reach the typed table.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' The same comparison expressed as probability, impact and risk level, before and after
        ''' controls, each with the company's text. colorNivel is the colour of the inherent level,
        ''' and colorNivelRR the colour of the after-controls risk level. Only selected threats
        ''' count, ordered by threat id.
        ''' </summary>
        Public Function ConsultarComparacionRiesgoAntesYDespuesControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarComparacionRiesgoAntesYDespuesControles
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Every lookup is scoped to ea.idEmpresa, so each text is the company's own wording. A
            ' threat missing any one of the before or after frequency, range, inherent risk or
            ' after-controls risk is left out of the comparison.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, p1.valorProbabilidad ,dm1.texto as descripcionProbabilidad, " + _
                                "p2.valorProbabilidad as valorProbabilidadDC, dm2.texto as probabilidadDC, i1.valorImpacto, dm3.texto as descripcionImpacto, " + _
                                "i2.valorImpacto as valorImpactoDC, dm4.texto as impactoDC, ri1.valorRiesgoInherente as riesgoInherente, dm5.texto as descripcionRiesgoInherente, " + _
                                "nr1.colorNivel, ri2.valorRiesgoInherente as riesgoDespuesControles, dm6.texto as descripcionRiesgoDespuesControles, nr2.colorNivel as colorNivelRR" + _
                                " FROM  EstudioAmenaza ea, Amenaza a, FrecuenciaOcurrenciaEmpresa foe1, Probabilidad p1, ProbabilidadEmpresa pe1, DescripcionModificada dm1," + _
                                "FrecuenciaOcurrenciaEmpresa foe2,Probabilidad p2, ProbabilidadEmpresa pe2, DescripcionModificada dm2, RangoPerdidaEmpresa rpe1, " + _
                                "Impacto i1, ImpactoEmpresa ie1, DescripcionModificada dm3,RangoPerdidaEmpresa rpe2, Impacto i2, ImpactoEmpresa ie2, " + _
                                "DescripcionModificada dm4, RiesgoInherente ri1, RiesgoInherenteEmpresa rie1, DescripcionModificada dm5, RiesgoInherente ri2, RiesgoInherenteEmpresa rie2, " + _
                                "DescripcionModificada dm6, NivelRiesgo nr1, NivelRiesgo nr2" + _
                                " WHERE(ea.idEstudio = @idEstudio) AND ea.idAmenaza  = a.idAmenaza AND  ea.seleccion = 1" + _
                                " AND ea.idFrecuencia  =foe1.idFrecuencia AND foe1.idProbabilidad  = p1.idProbabilidad AND p1.idProbabilidad  = pe1.idProbabilidadEmpresa AND  foe1.idEmpresa  =pe1.idEmpresa AND  pe1.idDescripcion  =dm1.idDescripcion AND ea.idEmpresa  = foe1.idEmpresa" + _
                                " AND ea.idFrecuenciaDDControles  =foe2.idFrecuencia AND foe2.idProbabilidad  = p2.idProbabilidad AND p2.idProbabilidad  = pe2.idProbabilidadEmpresa AND  foe2.idEmpresa =pe2.idEmpresa AND  pe2.idDescripcion =dm2.idDescripcion AND ea.idEmpresa  = foe2.idEmpresa" + _
                                " AND ea.idRango =rpe1.idRango AND rpe1.idImpacto = i1.idImpacto AND  i1.idImpacto  = ie1.idImpacto AND rpe1.idEmpresa = ie1.idEmpresa" + _
                                " AND ie1.idDescripcion  = dm3.idDescripcion AND ea.idEmpresa  = rpe1.idEmpresa AND ea.idRangoDDControles =rpe2.idRango AND rpe2.idImpacto = i2.idImpacto AND i2.idImpacto = ie2.idImpacto AND  rpe2.idEmpresa  = ie2.idEmpresa" + _
                                " AND ie2.idDescripcion = dm4.idDescripcion AND ea.idEmpresa  = rpe2.idEmpresa AND  ea.idRiesgoInherente = ri1.idRiesgo AND  ri1.idRiesgo  = rie1.idRiesgo AND ea.idEmpresa  = rie1.idEmpresa AND rie1.idDescripcion = dm5.idDescripcion" + _
                                " AND  ri1.idNivel  = nr1.idNivel AND  ea.idRiesgoDDControles = ri2.idRiesgo AND  ri2.idRiesgo  = rie2.idRiesgo AND ea.idEmpresa  = rie2.idEmpresa AND rie2.idDescripcion = dm6.idDescripcion AND  ri2.idNivel  = nr2.idNivel" + _
                                " ORDER BY a.idAmenaza "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' With six text lookups chained per threat, one missing DescripcionModificada row is
            ' enough to drop the whole threat from the comparison.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Loads everything the cost-benefit analysis of one threat needs: the texts of the
        ''' inherent and after-controls risks, the frequency texts with their numeroVecesAno
        ''' occurrences per year, the loss range bounds, and the money figures stored so far. The
        ''' annual and single loss values are read back as stored; none is computed here. It runs on
        ''' the caller's db.
        ''' </summary>
        Public Function ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza
            ' Only threats with tieneControl = 1 and complete before and after frequency, range
            ' and risk are returned. Money fields are mapped from NULL to 0, but the exposure
            ' factors come back as stored and may be NULL.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.idRiesgoInherente, dm1.texto as descripcionRiesgoInherente, dm2.texto as descripcionRiesgoDespuesControles, " +
                                "dm3.texto as frecuenciaAC, foe1.numeroVecesAno as numeroVecesAC, dm4.texto as frecuenciaDC, foe2.numeroVecesAno as numeroVecesDC, " +
                                "ISNULL(ea.valorTotalActivo, 0) as valorTotalActivo, ea.factorExposicionAntesControl, ea.factorExposicionDespuesControl, ISNULL(ea.perdidaSimpleAdCtrl, 0) as perdidaSimpleAdCtrl, " +
                                "ISNULL(ea.perdidaSimpleDdCtrl, 0) as perdidaSimpleDdCtrl, ISNULL(ea.perdidaAnualAdCtrl, 0) as perdidaAnualAdCtrl, ISNULL(ea.perdidaAnualDdCtrl, 0) as perdidaAnualDdCtrl, ISNULL(ea.costoTotalControl, 0) as costoTotalControl," +
                                " ISNULL(ea.beneficioSeguridad, 0) as beneficioSeguridad, ISNULL(ea.reduccionAmenaza, 0) as reduccionAmenaza, rp.valorInicial as valorInicialAC, rp.valorFinal as valorFinalAC, rpd.valorInicial as valorInicialDC, rpd.valorFinal as valorFinalDC" +
                                " FROM EstudioAmenaza ea, RiesgoInherente ri1, RiesgoInherente ri2, DescripcionModificada dm1, RiesgoInherenteEmpresa rie1, RiesgoInherenteEmpresa rie2, DescripcionModificada dm2, DescripcionModificada dm3, FrecuenciaOcurrenciaEmpresa foe1, DescripcionModificada dm4, FrecuenciaOcurrenciaEmpresa foe2, RangoPerdidaEmpresa rp, RangoPerdidaEmpresa rpd" +
                                " WHERE ea.idEstudioAmenaza = @idEstudioAmenaza AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = dm1.idDescripcion AND ea.idEmpresa = rie1.idEmpresa AND ea.idRiesgoDDControles = ri2.idRiesgo AND ri2.idRiesgo = rie2.idRiesgo AND rie2.idDescripcion = dm2.idDescripcion AND ea.idEmpresa = rie2.idEmpresa AND ea.idFrecuencia = foe1.idFrecuencia AND foe1.idDescripcion = dm3.idDescripcion AND ea.idFrecuenciaDDControles = foe2.idFrecuencia AND foe2.idDescripcion = dm4.idDescripcion AND ea.idRango = rp.idRango AND ea.idRangoDDControles = rpd.idRango "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Zero or one row. No row means the threat has no control flag set to 1 or lacks one
            ' of the before or after values.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns the documentation report of a study's threats as the stored procedure produces
        ''' it. The procedure alone decides which columns and how many result tables come back.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaPoridEstudioReporte(ByVal idEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioReporte

            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The report comes from a stored procedure and is returned as filled, with every
            ' result set it produces and no merge into a typed dataset.
            Dim sql As String = "SP_ReporteDocumentacionAmenazas"

            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' CommandType.StoredProcedure makes the sql text a procedure name, not a statement.
            ' @idEstudio must match the procedure's own parameter name.
            db.ExecuteQuery(dsTmp, sql, CommandType.StoredProcedure, prm)
            Return dsTmp
        End Function


        ''' <summary>
        ''' Stores the total cost as given, with no NULL mapping. Readers map a NULL cost to 0.
        ''' </summary>
        Public Sub ActualizarCostoTotalControlesEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal costoTotalControles As Decimal, _
                                                                 ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarCostoTotalControlesEnEstudioAmenaza
            ' This is the column that the cost reads return through ISNULL, so a cost never
            ' written here shows as 0 there.
            Dim sql As String = "UPDATE EstudioAmenaza SET costoTotalControl = @costoTotalControles WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' The amount goes in as a Decimal, which avoids floating-point rounding of the value
            ' on the way to the database.
            prm(1) = New CmdParameter("@costoTotalControles", costoTotalControles)
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub


        ''' <summary>
        ''' Writes the computed cost-benefit figures for one threat, taken from the first row of the
        ''' dataset. No value is mapped from zero to NULL, so a 0 is stored as 0.
        ''' </summary>
        Public Sub GuardarDatosAnalisisCostoBeneficioDeAmenaza(ByVal datosAnalisis As LogicaNegocio.DsEstudioAmenaza) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.GuardarDatosAnalisisCostoBeneficioDeAmenaza
            ' Runs on its own IDataBase from the locator, not on one passed by the caller.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' costoTotalControl and reduccionAmenaza are not part of this update. They are written
            ' on their own by ActualizarCostoTotalControlesEnEstudioAmenaza and
            ' ActualizarReduccionAmenaza.
            Dim sql As String = "UPDATE EstudioAmenaza SET factorExposicionAntesControl = @factorExposicionAntesControl, factorExposicionDespuesControl = @factorExposicionDespuesControl, perdidaSimpleAdCtrl = @perdidaSimpleAdCtrl, " +
                                "perdidaSimpleDdCtrl = @perdidaSimpleDdCtrl, perdidaAnualAdCtrl = @perdidaAnualAdCtrl, perdidaAnualDdCtrl = @perdidaAnualDdCtrl, " +
                                "beneficioSeguridad = @beneficioSeguridad WHERE idEstudioAmenaza = @idEstudioAmenaza"
            ' There are eight parameters: the key at index 0 and the seven figures in the order of
            ' the SET list.
            Dim prm(7) As CmdParameter
            ' An empty TblEstudioAmenaza fails here on index 0, before any SQL is sent.
            prm(0) = New CmdParameter("@idEstudioAmenaza", datosAnalisis.TblEstudioAmenaza(0).idEstudioAmenaza)
            prm(1) = New CmdParameter("@factorExposicionAntesControl", datosAnalisis.TblEstudioAmenaza(0).factorExposicionAntesControl)
            prm(2) = New CmdParameter("@factorExposicionDespuesControl", datosAnalisis.TblEstudioAmenaza(0).factorExposicionDespuesControl)
            prm(3) = New CmdParameter("@perdidaSimpleAdCtrl", datosAnalisis.TblEstudioAmenaza(0).perdidaSimpleAdCtrl)
            prm(4) = New CmdParameter("@perdidaSimpleDdCtrl", datosAnalisis.TblEstudioAmenaza(0).perdidaSimpleDdCtrl)
            prm(5) = New CmdParameter("@perdidaAnualAdCtrl", datosAnalisis.TblEstudioAmenaza(0).perdidaAnualAdCtrl)
            prm(6) = New CmdParameter("@perdidaAnualDdCtrl", datosAnalisis.TblEstudioAmenaza(0).perdidaAnualDdCtrl)
            prm(7) = New CmdParameter("@beneficioSeguridad", datosAnalisis.TblEstudioAmenaza(0).beneficioSeguridad)

            ' The rows-affected count is not read. If the id matches nothing, no error is raised
            ' and nothing is stored.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub


        ''' <summary>
        ''' Threats with seleccion = 1 and tieneControl = 1 that have both an inherent and an
        ''' after-controls risk with company texts. The colour is the after-controls level.
        ''' </summary>
        Public Function ConsultarAmenazasParaRealizarAnalisisCostoEfectividad(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasParaRealizarAnalisisCostoEfectividad
            ' Selected threats with tieneControl = 1 whose before and after risks both have
            ' company texts for ea.idEmpresa. reduccionAmenaza is 0 when
            ' ActualizarReduccionAmenaza has not stored a value yet. The rows are ordered by
            ' threat id.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, ea.idEstudio, ea.idAmenaza,  a.descripcionAmenaza," +
                                "ri1.valorRiesgoInherente as riesgoInherente,  dm1.texto as descripcionRiesgoInherente, ri2.valorRiesgoInherente as riesgoDespuesControles, " +
                                "dm2.texto as descripcionRiesgoDespuesControles, ISNULL(ea.reduccionAmenaza,0)AS  reduccionAmenaza, n.colorNivel" +
                                " FROM EstudioAmenaza ea, Amenaza a, DescripcionModificada dm1, DescripcionModificada dm2, RiesgoInherenteEmpresa rie1, RiesgoInherenteEmpresa rie2, RiesgoInherente ri1, RiesgoInherente ri2, NivelRiesgo n" +
                                " WHERE ea.idEstudio = @idEstudio AND ea.idAmenaza=a.idAmenaza AND ea.seleccion = 1 AND ea.tieneControl= 1 AND ea.idRiesgoInherente = ri1.idRiesgo" +
                                " AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = dm1.idDescripcion AND ea.idRiesgoDDControles = ri2.idRiesgo AND ri2.idRiesgo = rie2.idRiesgo" +
                                " AND rie2.idDescripcion = dm2.idDescripcion AND ea.idEmpresa = rie1.idEmpresa AND ea.idEmpresa = rie2.idEmpresa AND ri2.idNivel = n.idNivel ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' It runs on the caller's db, so it can see reductions written earlier through
            ' ActualizarReduccionAmenaza on that same instance.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Same selection as ConsultarAmenazasParaRealizarAnalisisCostoEfectividad without the
        ''' colour, merged into DsEstudioAmenazaControl instead of DsEstudioAmenaza.
        ''' </summary>
        Public Function ConsultarAmenazasParaReporteAnalisisCostoEfectividad(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasParaReporteAnalisisCostoEfectividad
            Dim sql As String = "SELECT ea.idEstudioAmenaza, ea.idEstudio, ea.idAmenaza,  a.descripcionAmenaza," +
                                "ri1.valorRiesgoInherente as riesgoInherente,  dm1.texto as descripcionRiesgoInherente, ri2.valorRiesgoInherente as riesgoDespuesControles, " +
                                "dm2.texto as descripcionRiesgoDespuesControles, ISNULL(ea.reduccionAmenaza,0)AS  reduccionAmenaza" +
                                " FROM EstudioAmenaza ea, Amenaza a, DescripcionModificada dm1, DescripcionModificada dm2, RiesgoInherenteEmpresa rie1, RiesgoInherenteEmpresa rie2, RiesgoInherente ri1, RiesgoInherente ri2" +
                                " WHERE ea.idEstudio = @idEstudio AND ea.idAmenaza=a.idAmenaza AND ea.seleccion = 1 AND ea.tieneControl= 1 AND ea.idRiesgoInherente = ri1.idRiesgo" +
                                " AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = dm1.idDescripcion AND ea.idRiesgoDDControles = ri2.idRiesgo AND ri2.idRiesgo = rie2.idRiesgo" +
                                " AND rie2.idDescripcion = dm2.idDescripcion AND ea.idEmpresa = rie1.idEmpresa AND ea.idEmpresa = rie2.idEmpresa ORDER BY a.idAmenaza"

            ' The typed target here is DsEstudioAmenazaControl, not DsEstudioAmenaza. Callers must
            ' read the table TblEstudioAmenazaControl.
            Dim ds As New LogicaNegocio.DsEstudioAmenazaControl
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Merge with the default MissingSchemaAction adds any column that
            ' TblEstudioAmenazaControl lacks, so the result columns arrive even if the typed table
            ' does not define them.
            ds.TblEstudioAmenazaControl.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Stores the threat reduction as an Integer; readers map NULL to 0.
        ''' </summary>
        Public Sub ActualizarReduccionAmenaza(ByVal idEstudioAmenaza As Integer, ByVal reduccionAmenaza As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarReduccionAmenaza
            ' This is the column that the cost-effectiveness and graph reads return through
            ' ISNULL, so a threat never updated here shows 0 there.
            Dim sql As String = "UPDATE EstudioAmenaza SET reduccionAmenaza = @reduccionAmenaza WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' The parameter is an Integer, so any fraction is lost before this call is reached.
            prm(1) = New CmdParameter("@reduccionAmenaza", reduccionAmenaza)
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Lists the threats of one study area with three texts, each built as "value - text". For
        ''' example, inherent value 4 with company text T gives "4 - T", and a NULL text makes the
        ''' whole string NULL. proteccionExistente and riesgoResidual share the monitoring
        ''' protection's value and differ only in their text, PE or RR.
        ''' </summary>
        Public Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorArea(ByVal idEstudioArea As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEMonitoreoAmenazasAgrupadoPorArea
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Percentages come from EstudioAmenazaArea, one value per area of the threat. The
            ' colour follows the level of the monitoring protection (p).
            ' descripcionRiesgoDespuesControles uses the pre-monitoring protection (p1) with its
            ' residual text. No seleccion or tieneControl filter applies here.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, n.colorNivel, " + _
                                "(CONVERT(VARCHAR,ri.valorRiesgoInherente) + ' - ' + dm1.texto) as descripcionRiesgoInherente, " + _
                                "(CONVERT(VARCHAR,p1.valorProteccion) + ' - ' + dm4.texto) as descripcionRiesgoDespuesControles, " + _
                                "(CONVERT(float,eaa.proteccionExistenteMonitoreo)) as porcentajePE, (CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm2.texto) as proteccionExistente, " + _
                                "(CONVERT(float,eaa.riesgoResidualMonitoreo)) as porcentajeRR, " + _
                                "(CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm3.texto) as riesgoResidual" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie, nivelRiesgo n, RiesgoInherente ri, DescripcionModificada dm1," + _
                                " ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, ProtExistenteRiesgoResidualEmpresa pe1, ProtExistenteRiesgoResidual p1, DescripcionModificada dm2,DescripcionModificada dm3,DescripcionModificada dm4" + _
                                " WHERE eaa.idEstudioArea = @idEstudioArea AND eaa.idEstudioArea = eao.idEstudioArea AND eao.idEstudio = ea.idEstudio AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" + _
                                " AND ea.idProteccionEmpresa = pe1.idProteccionEmpresa AND pe1.idProteccion = p1.idProteccion AND pe1.idDescripcionRR = dm4.idDescripcion" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" + _
                                " AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion" + _
                                " AND pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel" + _
                                " ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' A threat linked to the area more than once through EstudioAmenazaArea appears once
            ' per link, each with its own percentages.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Same shape as the area view, scoped to one study office. The percentages come from the
        ''' office row (eaof). The protection value, texts and colour still come from
        ''' EstudioAmenaza's idProteccionEmpresaMonitoreo, not from a protection id stored on the
        ''' office row.
        ''' </summary>
        Public Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorOficina(ByVal idEstudioOficina As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEMonitoreoAmenazasAgrupadoPorOficina
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Percentages come from EstudioAmenazaOficina. The office row must point to an
            ' EstudioAmenazaArea, and its office must belong to the matching EstudioArea of the
            ' same study. Only threats with tieneControl = 1 are listed.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, n.colorNivel, " + _
                                "(CONVERT(VARCHAR,ri.valorRiesgoInherente) + ' - ' + dm1.texto) as descripcionRiesgoInherente, " + _
                                "(CONVERT(VARCHAR,p1.valorProteccion) + ' - ' + dm4.texto) as descripcionRiesgoDespuesControles, " + _
                                "(CONVERT(float,eaof.proteccionExistenteMonitoreo)) as porcentajePE, (CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm2.texto) as proteccionExistente, " + _
                                "(CONVERT(float,eaof.riesgoResidualMonitoreo)) as porcentajeRR, " + _
                                "(CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm3.texto) as riesgoResidual" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie, nivelRiesgo n, EstudioAmenazaOficina eaof, EstudioOficina eo, RiesgoInherente ri, DescripcionModificada dm1, ProtExistenteRiesgoResidualEmpresa pe," + _
                                " ProtExistenteRiesgoResidual p, ProtExistenteRiesgoResidualEmpresa pe1, ProtExistenteRiesgoResidual p1, DescripcionModificada dm2,DescripcionModificada dm3,DescripcionModificada dm4" + _
                                " WHERE eaof.idEstudioOficina = @idEstudioOficina AND eo.idEstudioOficina = eaof.idEstudioOficina AND eo.idEstudio = ea.idEstudio AND eao.idEstudio = ea.idEstudio AND eaof.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND eaof.idEstudioAmenazaArea = eaa.idEstudioAmenazaArea AND eo.idEstudioArea = eao.idEstudioArea AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" + _
                                " AND ea.idProteccionEmpresa = pe1.idProteccionEmpresa AND pe1.idProteccion = p1.idProteccion AND pe1.idDescripcionRR = dm4.idDescripcion" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" + _
                                " AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion" + _
                                " AND pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel" + _
                                " ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioOficina", idEstudioOficina)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Rows come ordered by threat id. A threat with several EstudioAmenazaOficina rows for
            ' this office appears once per row.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' The category path (RiesgoAmenazaEstudio, RiesgoAmenaza, EstudioCategoria) is the same
        ''' one used by ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo. seleccionCategoria is
        ''' not checked in this query.
        ''' </summary>
        Public Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEMonitoreoAmenazasAgrupadoPorCategoriaRiesgo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Unlike the area and office versions, the percentages are read from EstudioAmenaza
            ' itself, the values saved by GuardarPEyRRDeMonitoreoDeAmenaza. Only threats with
            ' seleccion = 1 are listed.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, n.colorNivel, " + _
                                "(CONVERT(VARCHAR,ri.valorRiesgoInherente) + ' - ' + dm1.texto) as descripcionRiesgoInherente, " + _
                                "(CONVERT(VARCHAR,p1.valorProteccion) + ' - ' + dm4.texto) as descripcionRiesgoDespuesControles, " + _
                               "(CONVERT(float,ea.proteccionExistenteMonitoreo)) as porcentajePE, (CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm2.texto) as proteccionExistente, " + _
                               "(CONVERT(float,ea.riesgoResidualMonitoreo)) as porcentajeRR, " + _
                               "(CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm3.texto) as riesgoResidual" + _
                               " FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie, RiesgoInherente ri, DescripcionModificada dm1, NivelRiesgo n, ProtExistenteRiesgoResidualEmpresa pe," + _
                               " ProtExistenteRiesgoResidual p, ProtExistenteRiesgoResidualEmpresa pe1, ProtExistenteRiesgoResidual p1, DescripcionModificada dm2,DescripcionModificada dm3,DescripcionModificada dm4" + _
                               " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza AND ra.idAmenaza = a.idAmenaza" + _
                               " AND ea.seleccion = 1 AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" + _
                                " AND ea.idProteccionEmpresa = pe1.idProteccionEmpresa AND pe1.idProteccion = p1.idProteccion AND pe1.idDescripcionRR = dm4.idDescripcion" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" + _
                                " AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion" + _
                                " AND pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel" + _
                                " ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' A threat without idProteccionEmpresaMonitoreo, which is the state left after
            ' EliminarValoresDePEyRRPorAmenaza, is absent from this table.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Monitoring view for one study scenario. The texts and colour are built as in the area,
        ''' office and category versions.
        ''' </summary>
        Public Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorEscenario(ByVal idEstudioEscenario As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSAPEMonitoreoAmenazasAgrupadoPorEscenario
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Percentages are read from EstudioAmenaza, as in the category version. The threat
            ' must be linked to the scenario through EstudioAmenazaEscenario and have seleccion =
            ' 1.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, n.colorNivel, " + _
                                "(CONVERT(VARCHAR,ri.valorRiesgoInherente) + ' - ' + dm1.texto) as descripcionRiesgoInherente, " + _
                                "(CONVERT(VARCHAR,p1.valorProteccion) + ' - ' + dm4.texto) as descripcionRiesgoDespuesControles, " + _
                                "(CONVERT(float,ea.proteccionExistenteMonitoreo)) as porcentajePE, (CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm2.texto) as proteccionExistente, " + _
                                "(CONVERT(float,ea.riesgoResidualMonitoreo)) as porcentajeRR, " + _
                                "(CONVERT(VARCHAR,p.valorProteccion) + ' - ' + dm3.texto) as riesgoResidual" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaEscenario eae, EstudioEscenario ee, RiesgoInherenteEmpresa rie, RiesgoInherente ri, DescripcionModificada dm1, NivelRiesgo n, ProtExistenteRiesgoResidualEmpresa pe," + _
                                " ProtExistenteRiesgoResidual p, ProtExistenteRiesgoResidualEmpresa pe1, ProtExistenteRiesgoResidual p1, DescripcionModificada dm2,DescripcionModificada dm3,DescripcionModificada dm4" + _
                                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND eae.idEstudioEscenario = ee.idEstudioEscenario AND eae.idEstudioAmenaza = ea.idEstudioAmenaza AND ee.idEstudio = ea.idEstudio" + _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.seleccion = 1 AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" + _
                                " AND ea.idProteccionEmpresa = pe1.idProteccionEmpresa AND pe1.idProteccion = p1.idProteccion AND pe1.idDescripcionRR = dm4.idDescripcion" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" + _
                                " AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion" + _
                                " AND pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel" + _
                                " ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Rows are ordered by threat id. The count equals the selected threats linked to the
            ' scenario that have both protections and an inherent risk with company text.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Monitoring version of the grid cell for one area. The protection is the monitoring one
        ''' (idProteccionEmpresaMonitoreo), so threats not yet monitored never fall in a cell.
        ''' </summary>
        Public Function ConsultarAmenazasDeAreaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioArea As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeAreaPorCeldaSemaforoSAPEMonitoreo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The area grid has no seleccion or tieneControl filter. Every threat linked to the
            ' area can fall in a cell once it has a monitoring protection. Each row repeats the
            ' two values asked for, so the row count is the cell's threat count.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, p.valorProteccion" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao,  " + _
                                "RiesgoInherenteEmpresa rie, RiesgoInherente ri, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p" + _
                                " WHERE eaa.idEstudioArea = @idEstudioArea AND eaa.idEstudioArea = eao.idEstudioArea AND eao.idEstudio=ea.idEstudio AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa AND rie.idRiesgo = ri.idRiesgo AND ri.valorRiesgoInherente = @valorRiesgoInherente" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND p.valorProteccion= @valorProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            prm(1) = New CmdParameter("@valorRiesgoInherente", valorRiesgoInherente)
            prm(2) = New CmdParameter("@valorProteccion", valorProteccion)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' With no matching threat the typed table is empty, which a grid can show as an empty
            ' cell.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Category grid cell during monitoring. Unlike
        ''' ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE there is no seleccion = 1 filter.
        ''' </summary>
        Public Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPEMonitoreo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The category cell is matched through the same RiesgoAmenazaEstudio path as the
            ' category views, without checking seleccionCategoria.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, p.valorProteccion" + _
                                " FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie, RiesgoInherente ri, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p" + _
                                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza" + _
                                " AND ra.idAmenaza = a.idAmenaza AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa AND rie.idRiesgo = ri.idRiesgo AND ri.valorRiesgoInherente = @valorRiesgoInherente" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND p.valorProteccion= @valorProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            prm(1) = New CmdParameter("@valorRiesgoInherente", valorRiesgoInherente)
            prm(2) = New CmdParameter("@valorProteccion", valorProteccion)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Office grid cell during monitoring. The protection is read from EstudioAmenaza, not from
        ''' the office row that ConsultarPromedioPEMonitoreoPorOficina uses.
        ''' </summary>
        Public Function ConsultarAmenazasDeOficinaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioOficina As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeOficinaPorCeldaSemaforoSAPEMonitoreo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The office and area tables only scope the threats to the office. The values compared
            ' with the arguments come from RiesgoInherente and from the protection reached through
            ' ea.idProteccionEmpresaMonitoreo.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, p.valorProteccion" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie, EstudioAmenazaOficina eaof, EstudioOficina eo, RiesgoInherente ri, ProtExistenteRiesgoResidualEmpresa pe," + _
                                " ProtExistenteRiesgoResidual p" + _
                                " WHERE eaof.idEstudioOficina = @idEstudioOficina AND eo.idEstudioOficina = eaof.idEstudioOficina AND eo.idEstudio = ea.idEstudio AND eao.idEstudio = ea.idEstudio AND eaof.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND eaof.idEstudioAmenazaArea = eaa.idEstudioAmenazaArea " + _
                                " AND eo.idEstudioArea = eao.idEstudioArea AND ea.idAmenaza = a.idAmenaza AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa AND rie.idRiesgo = ri.idRiesgo AND ri.valorRiesgoInherente = @valorRiesgoInherente" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND p.valorProteccion= @valorProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioOficina", idEstudioOficina)
            prm(1) = New CmdParameter("@valorRiesgoInherente", valorRiesgoInherente)
            prm(2) = New CmdParameter("@valorProteccion", valorProteccion)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Scenario grid cell during monitoring, joined through EstudioAmenazaEscenario.
        ''' </summary>
        Public Function ConsultarAmenazasDeEscenarioPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioEscenario As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeEscenarioPorCeldaSemaforoSAPEMonitoreo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Scenario version of the cell query. Every threat linked through
            ' EstudioAmenazaEscenario counts, with no seleccion or tieneControl filter.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ri.valorRiesgoInherente, p.valorProteccion" + _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaEscenario eae, EstudioEscenario ee, " + _
                                " RiesgoInherenteEmpresa rie, RiesgoInherente ri, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p" + _
                                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND eae.idEstudioEscenario = ee.idEstudioEscenario AND ee.idEstudio = ea.idEstudio AND eae.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa AND rie.idRiesgo = ri.idRiesgo AND ri.valorRiesgoInherente = @valorRiesgoInherente" + _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND p.valorProteccion= @valorProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            prm(1) = New CmdParameter("@valorRiesgoInherente", valorRiesgoInherente)
            prm(2) = New CmdParameter("@valorProteccion", valorProteccion)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Averages the monitoring protection values over the threats of one study area that have
        ''' tieneControl = 1. The result is a one-column table, promedioGeneralEnMonitoreo. The
        ''' description joins (dm1, dm2, dm3) only drop threats whose texts are missing.
        ''' </summary>
        Public Function ConsultarPromedioPEMonitoreoPorArea(ByVal idEstudioArea As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarPromedioPEMonitoreoPorArea
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' valorProteccion is converted to float before AVG so that the mean keeps its fraction
            ' before rounding. Values 1, 2 and 2 average 1.67 and round to 2; integer averaging
            ' would give 1. With no matching rows the aggregate still returns one row, holding
            ' NULL.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,p.valorProteccion)),0) AS promedioGeneralEnMonitoreo" & _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie, RiesgoInherente ri, DescripcionModificada dm1, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dm2,DescripcionModificada dm3" & _
                                " WHERE eaa.idEstudioArea = @idEstudioArea AND eaa.idEstudioArea = eao.idEstudioArea AND eao.idEstudio = ea.idEstudio AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" & _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" & _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' The single merged row holds the rounded average, or NULL when no threat matched,
            ' because AVG over no rows yields NULL.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        Public Function ConsultarPromedioPEMonitoreoPorCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarPromedioPEMonitoreoPorCategoriaRiesgo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Average over the threats of a category with tieneControl = 1. The description joins
            ' (dm1, dm2, dm3) only filter out rows missing a text; they add nothing to the value.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,p.valorProteccion)),0) AS promedioGeneralEnMonitoreo" & _
                                " FROM Amenaza a, EstudioAmenaza ea, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, RiesgoInherenteEmpresa rie, RiesgoInherente ri, DescripcionModificada dm1, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dm2,DescripcionModificada dm3" & _
                                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND rae.idEstudioCategoria = ec.idEstudioCategoria AND ec.idEstudio=ea.idEstudio AND rae.idRiesgoAmenaza=ra.idRiesgoAmenaza AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo AND ea.idAmenaza = ra.idAmenaza AND ra.idAmenaza = a.idAmenaza" & _
                                " AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" & _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion "
            ' ROUND to 0 decimals on the float mean: for example 3, 3 and 2 average 2.67 and give
            ' 3.
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function


        Public Function ConsultarPromedioPEMonitoreoPorEscenario(ByVal idEstudioEscenario As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarPromedioPEMonitoreoPorEscenario
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same average, for the threats linked to one scenario.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,p.valorProteccion)),0) AS promedioGeneralEnMonitoreo" & _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaEscenario eae, EstudioEscenario ee, RiesgoInherenteEmpresa rie, RiesgoInherente ri, DescripcionModificada dm1, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dm2,DescripcionModificada dm3" & _
                                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND eae.idEstudioEscenario = ee.idEstudioEscenario AND eae.idEstudioAmenaza = ea.idEstudioAmenaza AND ee.idEstudio = ea.idEstudio AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1" & _
                                " AND ea.idRiesgoInherente = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo AND rie.idDescripcion = dm1.idDescripcion" & _
                                " AND ea.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionPE = dm2.idDescripcion AND pe.idDescripcionRR = dm3.idDescripcion "
            ' As with the other averages, one row comes back even for a scenario with no matching
            ' threat, and its value is then NULL.
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Averages the monitoring percentages stored per area for one threat and returns the
        ''' threat's id, number and description beside the result.
        ''' </summary>
        Public Function ObtenerPEdeEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ObtenerPEdeEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The percentage is the mean of the monitoring percentages recorded for each area of
            ' the threat, rounded to 2 decimals. Areas with 80, 90 and 75 give 81.67. AVG skips
            ' NULL, so 80, NULL and 90 give 85. A threat with no area rows returns no row at all,
            ' because GROUP BY over nothing yields nothing.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, a.idAmenaza,a.descripcionAmenaza, ROUND(AVG(CONVERT (float,eaa.proteccionExistenteMonitoreo)),2) as porcentajePE FROM  EstudioAmenazaArea eaa,EstudioAmenaza ea," & _
                                " Amenaza a " & _
                                " WHERE(eaa.idEstudioAmenaza = @idEstudioAmenaza) AND  eaa.idEstudioAmenaza  = ea.idEstudioAmenaza" & _
                                " AND ea.idAmenaza= a.idAmenaza GROUP BY  ea.idEstudioAmenaza, a.idAmenaza,a.descripcionAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' The merged porcentajePE is the value that a caller can place in the row passed to
            ' GuardarPEyRRDeMonitoreoDeAmenaza.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Saves the monitoring result of one threat, from the first row of the dataset, on an
        ''' IDataBase from the locator. Unlike the before-controls save, no value is mapped from 0
        ''' to NULL, so a 0 protection or percentage id is written as 0. Such a 0 then matches no
        ''' protection row in the joins.
        ''' </summary>
        Public Sub GuardarPEyRRDeMonitoreoDeAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.GuardarPEyRRDeMonitoreoDeAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The row's porcentajePE and porcentajeRR go to the monitoring columns of
            ' EstudioAmenaza. These are the columns read by the category and scenario monitoring
            ' views.
            Dim sql As String = "UPDATE EstudioAmenaza SET proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo, riesgoResidualMonitoreo = @riesgoResidualMonitoreo, " + _
                                "idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo, idPorcentajeMonitoreo = @idPorcentajeMonitoreo " + _
                                "WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(4) As CmdParameter
            ' porcentajePE and porcentajeRR are typed row fields. An empty TblEstudioAmenaza fails
            ' on index 0 here, before any command is sent.
            prm(0) = New CmdParameter("@proteccionExistenteMonitoreo", estudioAmenaza.TblEstudioAmenaza(0).porcentajePE)
            prm(1) = New CmdParameter("@riesgoResidualMonitoreo", estudioAmenaza.TblEstudioAmenaza(0).porcentajeRR)
            prm(2) = New CmdParameter("@idProteccionEmpresaMonitoreo", estudioAmenaza.TblEstudioAmenaza(0).idProteccionEmpresaMonitoreo)
            prm(3) = New CmdParameter("@idEstudioAmenaza", estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
            prm(4) = New CmdParameter("@idPorcentajeMonitoreo", estudioAmenaza.TblEstudioAmenaza(0).idPorcentajeMonitoreo)
            ' No rows-affected check is made, and the update commits on the locator's instance,
            ' independent of any work the caller has open.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Lists the threats of a study whose monitoring protection has any value other than 1,
        ''' with that protection's text and level colour, ordered by idEstudioAmenaza.
        ''' </summary>
        Public Function ConsultarAmenazasDeMonitoreoConPEMayorDeUnoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasDeMonitoreoConPEMayorDeUnoPorIdEstudio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same as ConsultarAmenazasConPEMayorDeUnoPorIdEstudio, but the protection comes from
            ' the monitoring id and only threats with tieneControl = 1 are returned. The
            ' idProteccionEmpresa column still holds the pre-monitoring id.
            Dim sql As String = "SELECT ea.idAmenaza, ea.idEstudioAmenaza, a.descripcionAmenaza, ea.idProteccionEmpresa, dm.texto as proteccionExistente, " + _
                       "nr.colorNivel FROM EstudioAmenaza ea, ProtExistenteRiesgoResidualEmpresa perrEmp, " + _
                       "ProtExistenteRiesgoResidual perr, Amenaza a, DescripcionModificada dm, NivelRiesgo nr WHERE ea.idEstudio = @idEstudio AND perrEmp.idProteccionEmpresa = " + _
                       "ea.idProteccionEmpresaMonitoreo AND perrEmp.idProteccion = perr.idProteccion AND perrEmp.idDescripcionPE = dm.idDescripcion AND perr.idNivel = nr.idNivel " + _
                       "AND ea.idAmenaza= a.idAmenaza AND perr.valorProteccion <> 1 AND ea.tieneControl = 1" + _
                       " ORDER BY ea.idEstudioAmenaza"
            ' proteccionExistente and colorNivel here describe the monitoring protection, while
            ' the ea.idProteccionEmpresa column beside them is the earlier evaluation's id.
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Reads the protection value of one threat through its monitoring protection id.
        ''' </summary>
        Public Function ConsultarValorProteccionAmenazaEnMonitoreo(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarValorProteccionAmenazaEnMonitoreo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same lookup through the monitoring protection id. There is no row until monitoring
            ' has been saved.
            Dim sql As String = "SELECT perr.valorProteccion FROM EstudioAmenaza ea, " + _
                                "ProtExistenteRiesgoResidualEmpresa perrEmp, ProtExistenteRiesgoResidual perr " + _
                                "WHERE ea.idEstudioAmenaza = @idEstudioAmenaza AND perrEmp.idProteccionEmpresa = ea.idProteccionEmpresaMonitoreo AND perrEmp.idProteccion = perr.idProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Empty after EliminarValoresDePEyRRPorAmenaza, because that method sets
            ' idProteccionEmpresaMonitoreo back to NULL.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns the selected threats with controls whose after-controls range and monitoring
        ''' protection level match the arguments. The caller gets the rows; the number of threats is
        ''' their count. For example, range 3 and level 2 match rows with idRangoDDControles 3 whose
        ''' protection and PorcentajePE entry are both at level 2.
        ''' </summary>
        Public Function ConsultarNumeroAmenazasPorRangoYNivel(ByVal idEstudio As Integer, ByVal idRango As Integer, ByVal idNivel As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarNumeroAmenazasPorRangoYNivel
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The idRango argument is compared with idRangoDDControles, the range after controls,
            ' not with idRango. Rows must also have a PorcentajePE entry whose level equals the
            ' protection level asked for. The method returns the rows; the number of threats is
            ' their count.
            Dim sql As String = "SELECT a.idAmenaza, a.descripcionAmenaza, ea.idEstudioAmenaza, ea.idRangoDDControles, nr.idNivel,pe.idProteccion,ea.idPorcentajeMonitoreo,ea.proteccionExistenteMonitoreo," + _
                                " ea.idProteccionEmpresaMonitoreo, pe.valorProteccion, nr.colorNivel FROM EstudioAmenaza ea, Amenaza a, ProtExistenteRiesgoResidualEmpresa pem, ProtExistenteRiesgoResidual pe," + _
                                " NivelRiesgo nr, PorcentajePE pj WHERE(ea.idEstudio = @idEstudio) AND  ea.idAmenaza  = a.idAmenaza AND ea.seleccion= 1 AND ea.tieneControl=1" + _
                                " AND ea.idRangoDDControles= @idRangoDDControles AND ea.idProteccionEmpresaMonitoreo = pem.idProteccionEmpresa" + _
                                " AND pem.idProteccion = pe.idProteccion AND  pe.idNivel = nr.idNivel AND nr.idNivel = @idNivel" + _
                                " AND ea.idPorcentajeMonitoreo = pj.idPorcentaje AND pj.idNivel  = nr.idNivel"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The placeholder in the SQL is named @idRangoDDControles while the argument is
            ' idRango. Only the name written here has to match the SQL text.
            prm(1) = New CmdParameter("@idRangoDDControles", idRango)
            prm(2) = New CmdParameter("@idNivel", idNivel)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Lists the threats of one improvement plan with inherent risk, after-controls risk,
        ''' monitoring protection and its residual text, each as "value - text". descripcionPE and
        ''' descripcionRR share the same protection value prefix. A value of 3, for example, gives
        ''' "3 - " followed by the PE text in one column and by the RR text in the other.
        ''' </summary>
        Public Function ConsultarAmenazasQueRequierenDefinicionImpacto(ByVal idPlanMejoramientoGeneral As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasQueRequierenDefinicionImpacto
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Threats in the given improvement plan whose monitoring protection value is not 1.
            ' Both protection joins use the same monitoring id.
            Dim sql As String = "SELECT pmg.idMonitoreo, ea.idEmpresa, ea.idEstudio, ea.idEstudioAmenaza, a.idAmenaza, a.descripcionAmenaza, (CONVERT(VARCHAR,ri.valorRiesgoInherente) + ' - ' + dm1.texto)" +
                                " as descripcionRiesgoInherente, (CONVERT(VARCHAR,ri2.valorRiesgoInherente) + ' - ' + dm2.texto)as descripcionRiesgoDespuesControles," +
                                " (CONVERT(VARCHAR,pe.valorProteccion) + ' - ' + dm3.texto) as descripcionPE, (CONVERT(VARCHAR,pe1.valorProteccion) + ' - ' + dm4.texto) as descripcionRR" +
                                " FROM EstudioAmenaza ea, DescripcionModificada dm1, DescripcionModificada dm2, DescripcionModificada dm3, DescripcionModificada dm4, RiesgoInherente ri," +
                                " RiesgoInherenteEmpresa rie, RiesgoInherente ri2, RiesgoInherenteEmpresa rie2," +
                                " ProtExistenteRiesgoResidualEmpresa pee, ProtExistenteRiesgoResidualEmpresa pee1, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidual pe1, Amenaza a, PlanMejoramientoAmenaza pma, PlanMejoramientoGeneral pmg" +
                                " Where pmg.idPlanMejoramientoGeneral = @idPlanMejoramientoGeneral AND pmg.idPlanMejoramientoGeneral = pma.idPlanMejoramientoGeneral" +
                                " AND pma.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idDescripcion = dm1.idDescripcion AND ea.idEmpresa = rie.idEmpresa" +
                                " AND ea.idRiesgoDDControles = ri2.idRiesgo AND ri2.idRiesgo = rie2.idRiesgo AND rie2.idDescripcion = dm2.idDescripcion AND ea.idEmpresa = rie2.idEmpresa" +
                                " AND ea.idProteccionEmpresaMonitoreo = pee.idProteccionEmpresa AND pee.idDescripcionPE = dm3.idDescripcion AND pee.idProteccion = pe.idProteccion" +
                                " AND ea.idProteccionEmpresaMonitoreo = pee1.idProteccionEmpresa AND pee1.idDescripcionRR = dm4.idDescripcion AND pee1.idProteccion = pe1.idProteccion" +
                                " AND ea.idAmenaza = a.idAmenaza AND pe.valorProteccion <> 1 AND pe1.valorProteccion <> 1 ORDER BY ea.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idPlanMejoramientoGeneral", idPlanMejoramientoGeneral)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Rows are ordered by threat id. A threat whose monitoring protection value is 1 is
            ' left out of the typed table.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Threats of one study and one improvement plan that were marked without controls. Each
        ''' row shows the inherent risk with the colour of its level (colorRI), and the existing
        ''' protection with its residual text and the colour of the protection's level (colorRR).
        ''' </summary>
        Public Function ConsultarAmenazasSinControles(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasSinControles
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' tieneControl = 0 does not match NULL, so threats whose tieneControl was never set
            ' are not listed here.
            Dim sql As String = "SELECT pma.idPlanMejoramientoAmenaza, a.idAmenaza, a.descripcionAmenaza, " &
                                "(CONVERT(VARCHAR, ri.valorRiesgoInherente)+ ' - ' + dri.texto) as descripcionRiesgoInherente, " &
                                "(CONVERT(VARCHAR, pe.valorProteccion)+ ' - ' + dpe.texto) as descripcionPE, " &
                                "(CONVERT(VARCHAR, pe.valorProteccion)+ ' - ' + drr.texto) as descripcionRR, " &
                                "nr.colorNivel as colorRI, nr1.colorNivel as colorRR " &
                                "FROM EstudioAmenaza ea, Amenaza a, PlanMejoramientoAmenaza pma, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee," &
                                " RiesgoInherente ri, RiesgoInherenteEmpresa rie, DescripcionModificada dri, DescripcionModificada dpe, DescripcionModificada drr, NivelRiesgo nr, NivelRiesgo nr1" &
                                " WHERE ea.idEstudio = @idEstudio AND pma.idPlanMejoramientoGeneral = @idPlanMejoramientoGeneral AND ea.tieneControl = 0 " &
                                "AND pma.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza " &
                                "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion " &
                                "AND pee.idEmpresa = ea.idEmpresa " &
                                "AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo " &
                                "AND rie.idDescripcion = dri.idDescripcion AND rie.idEmpresa = ea.idEmpresa " &
                                "AND ri.idNivel = nr.idNivel " &
                                "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " &
                                "AND pe.idProteccion = pee.idProteccion AND pee.idDescripcionPE = dpe.idDescripcion " &
                                "AND pee.idDescripcionRR = drr.idDescripcion " &
                                "AND pe.idNivel = nr1.idNivel " &
                                "AND pee.idEmpresa = ea.idEmpresa " &
                                "ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            prm(1) = New CmdParameter("@idPlanMejoramientoGeneral", idPlanMejoramientoGeneral)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' descripcionPE and descripcionRR both start with the protection value and differ only
            ' in the text, PE or RR, taken from the company's protection row.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns the raw DataSet without merging, so the columns idAmenazaControl and idControl
        ''' arrive as the query names them. Only selected threats of the study are considered.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaSinControl(ByVal idEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenazaSinControl
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The LEFT JOINs keep selected threats that have no
            ' ByPass_EstudioEscenarioAmenazaControl row. For those threats idAmenazaControl and
            ' idControl come back NULL, and that is how a threat without a control shows up. A
            ' threat with n controls yields n rows.
            Dim sql As String = "  SELECT EstudioAmenaza.idEstudioAmenaza, EstudioAmenaza.idAmenaza, " + _
                                "  ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl, AmenazaControl.idControl  " + _
                                " FROM EstudioAmenaza" + _
                                " LEFT JOIN ByPass_EstudioEscenarioAmenazaControl ON EstudioAmenaza.idEstudioAmenaza = ByPass_EstudioEscenarioAmenazaControl.idEstudioAmenaza" + _
                                "       LEFT JOIN AmenazaControl ON AmenazaControl.idAmenazaControl = ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl  " + _
                                " WHERE EstudioAmenaza.idEstudio = @idEstudio    AND EstudioAmenaza.seleccion = 1 "

            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            ' Callers detect a threat without controls by a NULL idAmenazaControl in its row.
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            Return dsTmp
        End Function


        ''' <summary>
        ''' Reads the catalogue side, category to threats. The cr columns let a report group threats
        ''' by category. There is no ORDER BY, so row order is not fixed.
        ''' </summary>
        Public Function ReporteAmenazasPorRiesgoCritico(ByVal idEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ReporteAmenazasPorRiesgoCritico
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' This query does not read EstudioAmenaza. It lists every threat of each category
            ' selected for the study, whether or not the threat was added to the study. A threat
            ' in two selected categories appears twice.
            Dim sql As String = "SELECT cr.idCategoriaRiesgo,cr.descripcionCategoria,a.idAmenaza,a.descripcionAmenaza , a.detalleAmenaza " + _
                                "FROM RiesgoAmenaza ra,EstudioCategoria ec,Amenaza a,CategoriaRiesgo cr " + _
                                " WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1" + _
                                " AND ra.idCategoriaRiesgo = ec.idCategoriaRiesgo  AND a.idAmenaza = ra.idAmenaza " + _
                                " AND cr.idCategoriaRiesgo = ra.idCategoriaRiesgo "
            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The raw DataSet is returned as filled, with no typed merge.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Joins each study threat to the segments and agents recorded for it. s.idAgente =
        ''' eas.idAgente requires the segment to belong to the same agent as the link row. The rows
        ''' are ordered by agent, then segment.
        ''' </summary>
        Public Function ReporteAmenazaSegmento(ByVal idEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ReporteAmenazaSegmento
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' TotalAmenazas counts the distinct study threats for the row's segment and agent
            ' pair. It repeats on every row of that pair: a segment with 3 threats shows 3 on each
            ' of its 3 rows. @idEstudio is used both in the subquery and in the outer filter.
            Dim sql As String = "SELECT ag.idAgente,ag.nombreAgente,ag.interno,s.idSegmento,s.nombreSegmento, a.idAmenaza,a.descripcionAmenaza, " + _
                                "(SELECT COUNT(DISTINCT eas2.idEstudioAmenaza) " + _
                                "FROM EstudioAmenazaSegmento eas2,EstudioAmenaza ea2 " + _
                                "WHERE eas2.idSegmento = eas.idSegmento AND eas2.idAgente = eas.idAgente " + _
                                "AND eas2.idEstudioAmenaza = ea2.idEstudioAmenaza AND ea2.idEstudio = @idEstudio) AS TotalAmenazas " + _
                                "FROM EstudioAmenazaSegmento eas,EstudioAmenaza ea,AgenteGenerador ag, Segmento s, Amenaza a " + _
                                "WHERE ea.idEstudio = @idEstudio AND ea.idEstudioAmenaza = eas.idEstudioAmenaza AND ag.idAgente = eas.idAgente " + _
                                "AND s.idSegmento = eas.idSegmento AND s.idAgente = eas.idAgente AND a.idAmenaza = ea.idAmenaza ORDER BY ag.idAgente,s.idSegmento "
            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudio", idEstudio)
            ' Untyped result. Each row carries the segment's threat total, so a report can print
            ' it once per group.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Averages the monitoring protection values of the threats in one study office, using the
        ''' protection stored per office. It uses the same ROUND(AVG(float)) rule as the other
        ''' averages.
        ''' </summary>
        Public Function ConsultarPromedioPEMonitoreoPorOficina(ByVal idEstudioOficina As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarPromedioPEMonitoreoPorOficina
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Unlike the area, category and scenario averages, this one takes the monitoring
            ' protection from EstudioAmenazaOficina (eaof.idProteccionEmpresaMonitoreo), the value
            ' recorded per office, not the one on EstudioAmenaza.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,p.valorProteccion)),0) AS promedioGeneralEnMonitoreo" & _
                                " FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie, EstudioAmenazaOficina eaof, EstudioOficina eo, RiesgoInherente ri," + _
                                " ProtExistenteRiesgoResidualEmpresa pe,  ProtExistenteRiesgoResidual p" + _
                                " WHERE eaof.idEstudioOficina = @idEstudioOficina AND eo.idEstudioOficina = eaof.idEstudioOficina AND eo.idEstudio = ea.idEstudio" + _
                                " AND eao.idEstudio = ea.idEstudio" + _
                                " AND eaof.idEstudioAmenaza = ea.idEstudioAmenaza" + _
                                " AND eaof.idEstudioAmenazaArea = eaa.idEstudioAmenazaArea" + _
                                " AND eo.idEstudioArea = eao.idEstudioArea" + _
                                " AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri.idRiesgo" + _
                                " AND rie.idEmpresa = ea.idEmpresa AND rie.idRiesgo = ri.idRiesgo" + _
                                " AND eaof.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioOficina", idEstudioOficina)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' The single row holds the rounded average, or NULL when no threat with tieneControl =
            ' 1 matched the office.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Reads the control flag of one threat. An empty table means the id does not exist.
        ''' </summary>
        Public Function ConsultarSiAmenazaTieneControl(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSiAmenazaTieneControl
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' tieneControl is returned as stored and may be NULL.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.tieneControl" +
                                " FROM EstudioAmenaza ea" +
                                " WHERE ea.idEstudioAmenaza = @idEstudioAmenaza "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' A NULL tieneControl in this row matches neither the = 1 reads nor
            ' ConsultarAmenazasSinControles.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Runs on its own IDataBase from the locator.
        ''' </summary>
        Public Sub ActualizarUsuarioDeEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idUsuario As Integer) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ActualizarUsuarioDeEstudioAmenaza
            ' The user id is changed on the locator's instance, so this update does not take part
            ' in any work the caller has open on another db.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "UPDATE EstudioAmenaza SET idUsuario = @idUsuario WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(1) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            prm(1) = New CmdParameter("@idUsuario", idUsuario)
            ' No rows-affected check, so an unknown id passes without error.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Lists selected threats with controls for the cost-benefit screen, with their detail,
        ''' after-controls frequency and range (0 when unset) and the asset value, ordered by threat
        ''' id.
        ''' </summary>
        Public Function ConsultarAmenazasParaAnalisisCostoBeneficio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasParaAnalisisCostoBeneficio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' valorTotalActivo is returned without ISNULL, so it may be DBNull, while the
            ' after-controls ids are mapped to 0.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, ea.idAmenaza, ea.idEstudio, a.descripcionAmenaza,a.detalleAmenaza," +
                                "ea.seleccion, ISNULL(ea.idFrecuenciaDDControles,0)AS  idFrecuenciaDDControles,ISNULL(ea.idRangoDDControles,0) AS idRangoDDControles, " +
                                "ea.valorTotalActivo " +
                                "FROM EstudioAmenaza ea, Amenaza a WHERE ea.idEstudio = @idEstudio AND ea.idAmenaza=a.idAmenaza AND ea.seleccion = 1 AND ea.tieneControl = 1 " +
                                "ORDER BY a.idAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Callers must test valorTotalActivo for DBNull before reading it from the typed row.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        Public Function ConsultarAmenazasParaReporteGraficaAnalisiCostoBeneficio(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAmenazasParaReporteGraficaAnalisiCostoBeneficio
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same data as ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza, except that the
            ' exposure factors are also mapped from NULL to 0. It uses its own IDataBase from the
            ' locator.
            Dim sql As String = "SELECT  ea.idEstudioAmenaza, ea.idRiesgoInherente, dm1.texto as descripcionRiesgoInherente, dm2.texto as descripcionRiesgoDespuesControles, " +
                                "dm3.texto as frecuenciaAC, foe1.numeroVecesAno as numeroVecesAC, dm4.texto as frecuenciaDC, foe2.numeroVecesAno as numeroVecesDC, " +
                                "ISNULL(ea.valorTotalActivo, 0) as valorTotalActivo, ISNULL(ea.factorExposicionAntesControl,0) as factorExposicionAntesControl, ISNULL(ea.factorExposicionDespuesControl,0) as factorExposicionDespuesControl, ISNULL(ea.perdidaSimpleAdCtrl, 0) as perdidaSimpleAdCtrl, " +
                                "ISNULL(ea.perdidaSimpleDdCtrl, 0) as perdidaSimpleDdCtrl, ISNULL(ea.perdidaAnualAdCtrl, 0) as perdidaAnualAdCtrl, ISNULL(ea.perdidaAnualDdCtrl, 0) as perdidaAnualDdCtrl, ISNULL(ea.costoTotalControl, 0) as costoTotalControl," +
                                " ISNULL(ea.beneficioSeguridad, 0) as beneficioSeguridad, ISNULL(ea.reduccionAmenaza, 0) as reduccionAmenaza, rp.valorInicial as valorInicialAC, rp.valorFinal as valorFinalAC, rpd.valorInicial as valorInicialDC, rpd.valorFinal as valorFinalDC" +
                                " FROM EstudioAmenaza ea, RiesgoInherente ri1, RiesgoInherente ri2, DescripcionModificada dm1, RiesgoInherenteEmpresa rie1, RiesgoInherenteEmpresa rie2, DescripcionModificada dm2, DescripcionModificada dm3, FrecuenciaOcurrenciaEmpresa foe1, DescripcionModificada dm4, FrecuenciaOcurrenciaEmpresa foe2, RangoPerdidaEmpresa rp, RangoPerdidaEmpresa rpd" +
                                " WHERE ea.idEstudioAmenaza = @idEstudioAmenaza AND ea.tieneControl = 1 AND ea.idRiesgoInherente = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = dm1.idDescripcion AND ea.idEmpresa = rie1.idEmpresa AND ea.idRiesgoDDControles = ri2.idRiesgo AND ri2.idRiesgo = rie2.idRiesgo AND rie2.idDescripcion = dm2.idDescripcion AND ea.idEmpresa = rie2.idEmpresa AND ea.idFrecuencia = foe1.idFrecuencia AND foe1.idDescripcion = dm3.idDescripcion AND ea.idFrecuenciaDDControles = foe2.idFrecuencia AND foe2.idDescripcion = dm4.idDescripcion AND ea.idRango = rp.idRango AND ea.idRangoDDControles = rpd.idRango "
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' Zero or one row, under the same conditions as the other cost-benefit read:
            ' tieneControl = 1 and all before and after values present.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns the asset value and total control cost of one threat, the two amounts a
        ''' cost-benefit figure starts from.
        ''' </summary>
        Public Function ConsultarCostoControlesAndValorActivosPorAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarCostoControlesAndValorActivosPorAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Both amounts are mapped from NULL to 0. A missing idEstudioAmenaza returns no row
            ' rather than zeros.
            Dim sql As String = "SELECT idEstudioAmenaza, ISNULL(valorTotalActivo, 0) as valorTotalActivo, ISNULL(costoTotalControl, 0) as costoTotalControl " +
                                "FROM EstudioAmenaza WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' With a NULL stored in either column, the row shows 0 for that amount, so a caller
            ' cannot tell "not entered" from an actual 0.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Clears the monitoring result of one threat on the caller's db. Afterwards the threat
        ''' drops out of every read joined through idProteccionEmpresaMonitoreo, such as the
        ''' monitoring views, the monitoring grids and ConsultarValorProteccionAmenazaEnMonitoreo.
        ''' </summary>
        Public Sub EliminarValoresDePEyRRPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.EliminarValoresDePEyRRPorAmenaza
            ' Resets exactly the four columns that GuardarPEyRRDeMonitoreoDeAmenaza writes,
            ' leaving the threat with no monitoring result.
            Dim sql As String = "UPDATE EstudioAmenaza SET proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo, " +
                        "riesgoResidualMonitoreo = @riesgoResidualMonitoreo, idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo, " +
                        "idPorcentajeMonitoreo = @idPorcentajeMonitoreo  WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(4) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            prm(1) = New CmdParameter("@proteccionExistenteMonitoreo", DBNull.Value)
            prm(2) = New CmdParameter("@riesgoResidualMonitoreo", DBNull.Value)
            prm(3) = New CmdParameter("@idProteccionEmpresaMonitoreo", DBNull.Value)
            prm(4) = New CmdParameter("@idPorcentajeMonitoreo", DBNull.Value)
            ' No rows-affected check is made. Clearing a threat that has no monitoring data leaves
            ' it as it was.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Only the after-controls frequency, range and risk are set to NULL. tieneControl and the
        ''' monitoring columns are not changed here.
        ''' </summary>
        Public Sub EliminarValoresDePEyRRAndTieneControlPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.EliminarValoresDePEyRRAndTieneControlPorAmenaza
            ' After this update, GuardarEvaluacionAmenazaDDControles must run again before the
            ' comparison and cost reads list the threat, since they join on these three ids.
            Dim sql As String = "UPDATE EstudioAmenaza SET idFrecuenciaDDControles = @idFrecuenciaDDControles, idRangoDDControles = @idRangoDDControles, idRiesgoDDControles = @idRiesgoDDControles WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(3) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            prm(1) = New CmdParameter("@idFrecuenciaDDControles", DBNull.Value)
            prm(2) = New CmdParameter("@idRangoDDControles", DBNull.Value)
            prm(3) = New CmdParameter("@idRiesgoDDControles", DBNull.Value)
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Averages the audit percentages stored per area for one threat, rounded to 2 decimals. A
        ''' threat with no area rows returns no row.
        ''' </summary>
        Public Function ObtenerPEdeEstudioAmenazaParaAuditoriaCumplControles(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ObtenerPEdeEstudioAmenazaParaAuditoriaCumplControles
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same averaging as ObtenerPEdeEstudioAmenaza, but over proteccionExistenteAuditoria.
            ' The audit and monitoring percentages per area are kept apart.
            Dim sql As String = "SELECT ea.idEstudioAmenaza, a.idAmenaza,a.descripcionAmenaza, ROUND(AVG(CONVERT (float,eaa.proteccionExistenteAuditoria)),2) as porcentajePE FROM  EstudioAmenazaArea eaa,EstudioAmenaza ea," & _
                               " Amenaza a " & _
                               " WHERE(eaa.idEstudioAmenaza = @idEstudioAmenaza) AND  eaa.idEstudioAmenaza  = ea.idEstudioAmenaza" & _
                               " AND ea.idAmenaza= a.idAmenaza GROUP BY  ea.idEstudioAmenaza, a.idAmenaza,a.descripcionAmenaza"
            Dim ds As New LogicaNegocio.DsEstudioAmenaza
            Dim dsTmp As New DataSet
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(dsTmp, sql, CommandType.Text, prm)
            ' The result goes into porcentajePE, the same field used for monitoring. The caller
            ' knows which average it holds only from which method it called.
            ds.TblEstudioAmenaza.Merge(dsTmp.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Saves the compliance audit result of one threat from the first row of the dataset, on an
        ''' IDataBase from the locator. No value is mapped from 0 to NULL.
        ''' </summary>
        Public Sub GuardarPEyRRDeAuditoriaCumplControlesDeAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.GuardarPEyRRDeAuditoriaCumplControlesDeAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "UPDATE EstudioAmenaza SET proteccionExistenteAuditoria = @proteccionExistenteAuditoria, riesgoResidualAuditoria = @riesgoResidualAuditoria," +
                                " idProteccionEmpresaAuditoria = @idProteccionEmpresaAuditoria, idPorcentajeAuditoria = @idPorcentajeAuditoria" +
                                " WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim prm(4) As CmdParameter
            ' porcentajePE and porcentajeRR of the row become the audit columns. The same row
            ' fields feed the monitoring columns in GuardarPEyRRDeMonitoreoDeAmenaza, so which of
            ' the two methods is called decides where the figures land.
            prm(0) = New CmdParameter("@proteccionExistenteAuditoria", estudioAmenaza.TblEstudioAmenaza(0).porcentajePE)
            ' porcentajeRR feeds riesgoResidualAuditoria. An empty TblEstudioAmenaza fails on
            ' index 0 before the command is sent.
            prm(1) = New CmdParameter("@riesgoResidualAuditoria", estudioAmenaza.TblEstudioAmenaza(0).porcentajeRR)
            ' The row has no audit-named fields for these two ids. The audit protection and
            ' percentage ids are read from idProteccionEmpresaMonitoreo and idPorcentajeMonitoreo,
            ' so the caller must load the audit values into those monitoring fields before
            ' calling.
            prm(2) = New CmdParameter("@idProteccionEmpresaAuditoria", estudioAmenaza.TblEstudioAmenaza(0).idProteccionEmpresaMonitoreo)
            prm(3) = New CmdParameter("@idPorcentajeAuditoria", estudioAmenaza.TblEstudioAmenaza(0).idPorcentajeMonitoreo)
            prm(4) = New CmdParameter("@idEstudioAmenaza", estudioAmenaza.TblEstudioAmenaza(0).idEstudioAmenaza)
            ' No rows-affected check, so an id that matches nothing stores nothing and raises no
            ' error.
            db.ExecuteCommand(sql, CommandType.Text, prm)
        End Sub

        ''' <summary>
        ''' Looks up the text and colour that a company uses for an inherent risk value. The raw
        ''' DataSet is returned, with columns valorRiesgoInherente, descripcionRiesgoInherente and
        ''' colorNivel.
        ''' </summary>
        Public Function ConsultarColoryTextoRiesgoInherente(ByVal idriesgoInherente As Integer, ByVal idEmpresa As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The idriesgoInherente argument is matched against valorRiesgoInherente, the risk
            ' value, not against an id. Rows are limited to the company's method
            ' (Empresa.idMetodo), and DISTINCT keeps one text and colour per value.
            Dim sql As String = "  SELECT DISTINCT RiesgoInherente.valorRiesgoInherente,DescripcionModificada.texto as descripcionRiesgoInherente, NivelRiesgo.colorNivel  " +
                                "  FROM NivelRiesgo        " +
                                "  INNER JOIN RiesgoInherente ON RiesgoInherente.idNivel = NivelRiesgo.idNivel        " +
                                "  INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo            " +
                                " AND RiesgoInherenteEmpresa.idEmpresa = @idEmpresa        " +
                                "  INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RiesgoInherenteEmpresa.idDescripcion       " +
                                "  INNER JOIN Empresa ON Empresa.idEmpresa = RiesgoInherenteEmpresa.idEmpresa            " +
                                "  AND RiesgoInherente.idMetodo = Empresa.idMetodo " +
                                "  WHERE RiesgoInherente.valorRiesgoInherente = @idRiesgoinherente " +
                                " AND  Empresa.idEmpresa = @idEmpresa "

            Dim ds As New DataSet
            Dim prn(1) As CmdParameter
            prn(0) = New CmdParameter("@idRiesgoinherente", idriesgoInherente)
            prn(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' An empty table means the company's method has no inherent risk with that value, or
            ' the company has no text for it.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function


        ''' <summary>
        ''' Looks up the text and colour that a company uses for an existing protection value, as a
        ''' raw DataSet with columns valorProteccion, proteccionExistente and colorNivel.
        ''' </summary>
        Public Function ConsultarColoryTextoValorProteccionyRiesgoResidual(ByVal idValorProteccion As Integer, ByVal idEmpresa As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' As with the inherent risk lookup, the argument is a protection value matched against
            ' valorProteccion, limited to the company's method. The text returned is the
            ' protection text (idDescripcionPE).
            Dim sql As String = "  SELECT DISTINCT ProtExistenteRiesgoResidual.valorProteccion,DescripcionModificada.texto as proteccionExistente, NivelRiesgo.colorNivel " + _
                                "  FROM NivelRiesgo       " + _
                                "  INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidual.idNivel = NivelRiesgo.idNivel        " + _
                                "  INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion            " + _
                                "  AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = @idEmpresa        " + _
                                "  INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = ProtExistenteRiesgoResidualEmpresa.idDescripcionPE       " + _
                                "  INNER JOIN Empresa ON Empresa.idEmpresa = ProtExistenteRiesgoResidualEmpresa.idEmpresa            " + _
                                "  AND ProtExistenteRiesgoResidual.idMetodo = Empresa.idMetodo " + _
                                " WHERE ProtExistenteRiesgoResidual.valorProteccion = @idValorProteccion  " + _
                                " AND   Empresa.idEmpresa = @idEmpresa "

            Dim ds As New DataSet
            Dim prn(1) As CmdParameter
            prn(0) = New CmdParameter("@idValorProteccion", idValorProteccion)
            prn(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' An empty table means the company's method defines no protection with that value, or
            ' the company has no PE text for it.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Returns every compliance-percentage range linked to one protection entry. Each row holds
        ''' the range's own columns (RangosPorcentajeCumplimientoPEyRR.*) followed by textoPE,
        ''' colorPE, textoRR and colorRR.
        ''' </summary>
        Public Function ConsultarColorYTextoCumplimientoControles(ByVal idValorProteccion As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarColorYTextoCumplimientoControles
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The idValorProteccion argument is matched against the idProteccionExistente column.
            ' Each row returned is a compliance-percentage range with its protection and residual
            ' text and colours.
            Dim sql As String = "SELECT RangosPorcentajeCumplimientoPEyRR.*, dmProteccion.texto AS textoPE, nrProteccion.colorNivel AS colorPE, dmRiesgo.texto AS textoRR, nrRiesgo.colorNivel AS colorRR " & _
                "FROM RangosPorcentajeCumplimientoPEyRR INNER JOIN DescripcionModificada AS dmProteccion " & _
                "ON dmProteccion.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE INNER JOIN DescripcionModificada AS dmRiesgo " & _
                "ON dmRiesgo.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
                "INNER JOIN NivelRiesgo AS nrProteccion " & _
                "ON nrProteccion.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " & _
                "INNER JOIN NivelRiesgo AS nrRiesgo " & _
                "ON nrRiesgo.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " & _
                "WHERE RangosPorcentajeCumplimientoPEyRR.idProteccionExistente = @idProteccion"

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idProteccion", idValorProteccion)
            ' A range whose PE or RR description or level row is missing is dropped by the inner
            ' joins, so fewer ranges may come back than are stored.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Returns the same columns as ConsultarColorYTextoCumplimientoControles for the ranges
        ''' linked to one residual-risk id.
        ''' </summary>
        Public Function ConsultarColorYTextoCumplimientoControlesporIdRiesgoResidual(ByVal idRiesgoResidual As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarColorYTextoCumplimientoControlesporIdRiesgoResidual
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Same range lookup as ConsultarColorYTextoCumplimientoControles, keyed by
            ' idRiesgoResidual instead of the protection column.
            Dim sql As String = "SELECT RangosPorcentajeCumplimientoPEyRR.*, dmProteccion.texto AS textoPE, nrProteccion.colorNivel AS colorPE, dmRiesgo.texto AS textoRR, nrRiesgo.colorNivel AS colorRR " & _
                "FROM RangosPorcentajeCumplimientoPEyRR INNER JOIN DescripcionModificada AS dmProteccion " & _
                "ON dmProteccion.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE INNER JOIN DescripcionModificada AS dmRiesgo " & _
                "ON dmRiesgo.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
                "INNER JOIN NivelRiesgo AS nrProteccion " & _
                "ON nrProteccion.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " & _
                "INNER JOIN NivelRiesgo AS nrRiesgo " & _
                "ON nrRiesgo.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " & _
                "WHERE RangosPorcentajeCumplimientoPEyRR.idRiesgoResidual = @idRiesgoResidual"

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idRiesgoResidual", idRiesgoResidual)
            ' An empty table means no range refers to that residual-risk id or its texts and
            ' levels are missing.
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Returns the asset links of one threat as a raw DataSet, without merging into a typed
        ''' table.
        ''' </summary>
        Public Function ConsultarActivoEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarActivoEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' SELECT * returns whatever columns EstudioAmenazaActivo has, unmerged. An empty table
            ' means no asset is linked to this threat. The methods below follow the same pattern
            ' for their link tables.
            Dim sql As String = "SELECT * FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Area links of one threat. These are the rows whose monitoring and audit percentages
        ''' ObtenerPEdeEstudioAmenaza and ObtenerPEdeEstudioAmenazaParaAuditoriaCumplControles
        ''' average.
        ''' </summary>
        Public Function ConsultarAreaEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAreaEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "SELECT * FROM EstudioAmenazaArea WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Scenario links of one threat. These are the rows that tie a threat to the scenario
        ''' monitoring view, cell and average.
        ''' </summary>
        Public Function ConsultarEscenarioEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEscenarioEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "SELECT * FROM EstudioAmenazaEscenario WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Segment links of one threat, the same EstudioAmenazaSegmento rows that
        ''' ReporteAmenazaSegmento groups by agent and segment.
        ''' </summary>
        Public Function ConsultarSegmentoEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarSegmentoEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "SELECT * FROM EstudioAmenazaSegmento WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Vulnerability links of one threat, read raw with every column of
        ''' EstudioAmenazaVulnerabilidad. An empty table means no vulnerability is linked.
        ''' </summary>
        Public Function ConsultarVulnerabilidadEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarVulnerabilidadEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "SELECT * FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Agent links of one threat, read raw with every column of EstudioAmenazaAgente. An empty
        ''' table means no agent is linked.
        ''' </summary>
        Public Function ConsultarAgenteEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarAgenteEnEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = "SELECT * FROM EstudioAmenazaAgente WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function

        ''' <summary>
        ''' Returns one EstudioAmenaza row with every stored column, NULLs included, with none of
        ''' the ISNULL mapping the typed reads apply. An unknown id gives an empty table.
        ''' </summary>
        Public Function ConsultarEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenaza.ConsultarEstudioAmenaza
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The full EstudioAmenaza row, all columns, in an untyped DataSet.
            Dim sql As String = "SELECT * FROM EstudioAmenaza WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim ds As New DataSet
            Dim prn(0) As CmdParameter
            prn(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sql, CommandType.Text, prn)
            Return ds
        End Function
    End Class
End Namespace
