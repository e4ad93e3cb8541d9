Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Threats related to the risk categories of a study (RiesgoAmenazaEstudio: an EstudioCategoria
    ''' joined with a RiesgoAmenaza of the company).
    ''' </summary>
    Public Class DaoEstudioRiesgoAmenaza
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza

        ''' <summary>
        ''' The last INNER JOIN keeps only threats marked seleccion = 1 in the same study as the
        ''' category. A relation whose threat has been unselected in the study therefore disappears
        ''' from every query built on this text. Callers append a WHERE.
        ''' </summary>
        Private Const SelectRiesgoAmenazaEstudio As String = "SELECT rae.idRiesgoAmenazaEstudio, rae.idRiesgoAmenaza, rae.idEstudioCategoria, " & _
            " ec.idEstudio, ec.idCategoriaRiesgo, cr.descripcionCategoria, cr.idEmpresa, a.idAmenaza, a.descripcionAmenaza, ea.idEstudioAmenaza " & _
            " FROM RiesgoAmenazaEstudio rae " & _
            " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
            " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
            " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
            " INNER JOIN Amenaza a ON a.idAmenaza = ra.idAmenaza " & _
            " INNER JOIN EstudioAmenaza ea ON ea.idAmenaza = ra.idAmenaza AND ea.idEstudio = ec.idEstudio AND ea.seleccion = 1 "

        ''' <summary>
        ''' The first result table is merged by column name into TblRiesgoAmenazaEstudio after the
        ''' connection is closed in Finally. A failed query propagates its exception with nothing
        ''' merged.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsRiesgoAmenazaEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim riesgoAmenaza As New DsRiesgoAmenazaEstudio
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            riesgoAmenaza.TblRiesgoAmenazaEstudio.Merge(ds.Tables(0))
            Return riesgoAmenaza
        End Function

        ''' <summary>
        ''' Threats selected in the study under the given risk category (idCategoriaRiesgo).
        ''' </summary>
        Public Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarAmenazaPoridEstudioAndidCategoria
            ' The idCategoria argument is bound as @idCategoriaRiesgo, so it is a CategoriaRiesgo
            ' id, not an EstudioCategoria id.
            Dim sql As String = SelectRiesgoAmenazaEstudio & " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo " & _
                                " ORDER BY a.descripcionAmenaza"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idCategoriaRiesgo", idCategoria)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Every threat selected in the study, under each of its categories.
        ''' </summary>
        Public Function ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio
            ' Ordering by category and then threat groups each category's threats together. A
            ' threat held by two categories appears once under each of them.
            Dim sql As String = SelectRiesgoAmenazaEstudio & " WHERE ec.idEstudio = @idEstudio " & _
                                " ORDER BY cr.descripcionCategoria, a.descripcionAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' A category is being unmarked: its threats that no other category of the study holds are
        ''' unselected in the study, and their relation with this category is deleted.
        ''' </summary>
        Public Sub EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasUnicas(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
            ' Both statements below take the same two parameters, so one array serves both.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            params(1) = New CmdParameter("@idEstudio", idEstudio)

            ' This subquery finds the threats of this category that no other category of the same
            ' study relates to. Example: category A holds threats 1 and 2, and category B holds
            ' threat 2, so for A it yields only threat 1.
            Dim amenazasUnicas As String = " SELECT ra.idAmenaza FROM RiesgoAmenazaEstudio rae " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND NOT EXISTS (" & _
                "   SELECT 1 FROM RiesgoAmenazaEstudio rae2 " & _
                "   INNER JOIN RiesgoAmenaza ra2 ON ra2.idRiesgoAmenaza = rae2.idRiesgoAmenaza " & _
                "   INNER JOIN EstudioCategoria ec2 ON ec2.idEstudioCategoria = rae2.idEstudioCategoria " & _
                "   WHERE ec2.idEstudio = @idEstudio AND rae2.idEstudioCategoria <> @idEstudioCategoria AND ra2.idAmenaza = ra.idAmenaza) "

            ' The UPDATE must run before the DELETE. The subquery reads this category's relation
            ' rows, so once they are deleted it would find nothing and no threat would be
            ' unselected.
            Dim sqlAmenaza As String = "UPDATE EstudioAmenaza SET seleccion = 0 WHERE idEstudio = @idEstudio AND idAmenaza IN (" & amenazasUnicas & ")"
            db.ExecuteCommand(sqlAmenaza, CommandType.Text, params)

            ' The relations of the unique threats are removed next. Both statements run on the
            ' caller's db with nothing wrapping them together, so whether they succeed or fail as
            ' one depends on the caller's transaction.
            Dim sqlRelacion As String = "DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria = @idEstudioCategoria AND idRiesgoAmenaza IN (" & _
                " SELECT ra.idRiesgoAmenaza FROM RiesgoAmenaza ra WHERE ra.idAmenaza IN (" & amenazasUnicas & "))"
            db.ExecuteCommand(sqlRelacion, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' A category is being unmarked: the relations of this category with threats that other
        ''' categories of the study also hold are deleted; the threats stay selected.
        ''' </summary>
        Public Sub EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasVarias(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
            ' This is the complement of the unique case. It deletes this category's relations
            ' whose threat is also related through another category of the study, and leaves
            ' seleccion alone. Run together with that method, in either order, every relation of
            ' the category is removed, because each threat is either shared or unique.
            Dim sql As String = "DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria = @idEstudioCategoria AND idRiesgoAmenaza IN (" & _
                " SELECT rae.idRiesgoAmenaza FROM RiesgoAmenazaEstudio rae " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND EXISTS (" & _
                "   SELECT 1 FROM RiesgoAmenazaEstudio rae2 " & _
                "   INNER JOIN RiesgoAmenaza ra2 ON ra2.idRiesgoAmenaza = rae2.idRiesgoAmenaza " & _
                "   INNER JOIN EstudioCategoria ec2 ON ec2.idEstudioCategoria = rae2.idEstudioCategoria " & _
                "   WHERE ec2.idEstudio = @idEstudio AND rae2.idEstudioCategoria <> @idEstudioCategoria AND ra2.idAmenaza = ra.idAmenaza))"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        ' Threats of the study under its risk categories, with their inherent risk.
        Private Const FromRiesgoAmenaza As String = " FROM RiesgoAmenazaEstudio rae " & _
            " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
            " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
            " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
            " INNER JOIN EstudioAmenaza ea ON ea.idAmenaza = ra.idAmenaza AND ea.idEstudio = ec.idEstudio " & _
            " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente "

        ''' <summary>
        ''' Per category it gives the highest inherent risk value, cast to INT, and the number of
        ''' distinct study threats. Threats with no inherent risk are dropped by the INNER JOIN in
        ''' the FROM text. The colour subquery uses ea.idEmpresa and the MAX of the group, so it
        ''' only works with a GROUP BY that includes ea.idEmpresa.
        ''' </summary>
        Private Const SelectTotalesCategoria As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, cr.descripcionCategoria, ec.idEstudio, ea.idEmpresa, " & _
            " CAST(MAX(ri.valorRiesgoInherente) AS INT) AS RInherente, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS TotalAmenazas " & DaoEstudioArea.SelectColorRiesgo & _
            FromRiesgoAmenaza

        ''' <summary>
        ''' This must list every non-aggregated column of SelectTotalesCategoria, including
        ''' ea.idEmpresa, which the colour subquery needs.
        ''' </summary>
        Private Const AgruparCategoria As String = " GROUP BY ec.idEstudioCategoria, ec.idCategoriaRiesgo, cr.descripcionCategoria, ec.idEstudio, ea.idEmpresa "

        Private Function ParametrosEstudioCategoria(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As CmdParameter()
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            Return params
        End Function

        ''' <summary>
        ''' Each loss range of the study's company with how many of the given threats (a query giving
        ''' idEstudioAmenaza and idRango, with @idEstudio among its parameters) fall in it.
        ''' </summary>
        Friend Shared Function ConsultarDistribucion(ByVal amenazas As String, ByVal params() As CmdParameter) As DsRangoPerdidaEstudio
            ' The threat query is pasted in as derived table t, so its parameters must be in
            ' params, and @idEstudio is always required. The join to Estudio limits the ranges to
            ' the study's company, so an unknown study gives no rows. The LEFT JOIN keeps every
            ' range, and COUNT of t.idEstudioAmenaza skips nulls. Example: ranges R1 and R2 with
            ' two threats in R2 give R1 = 0 and R2 = 2. valorInicial is grouped only so the output
            ' can be sorted by it. Duplicate threat rows in t would be counted twice.
            Dim sql As String = "SELECT rpe.idRango, rpe.descripcion AS descripcionRango, rpe.idEmpresa, es.idEstudio, es.idTipoMacroproceso, " & _
                " CAST(COUNT(t.idEstudioAmenaza) AS INT) AS totalAmenazas " & _
                " FROM RangoPerdidaEmpresa rpe INNER JOIN Estudio es ON es.idEmpresa = rpe.idEmpresa AND es.idEstudio = @idEstudio " & _
                " LEFT JOIN (" & amenazas & ") t ON t.idRango = rpe.idRango " & _
                " GROUP BY rpe.idRango, rpe.descripcion, rpe.idEmpresa, es.idEstudio, es.idTipoMacroproceso, rpe.valorInicial " & _
                " ORDER BY rpe.valorInicial, rpe.idRango"
            ' The connection is closed in Finally before the rows are merged into
            ' TblRangoPerdidaEstudio.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim rangos As New DsRangoPerdidaEstudio
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            rangos.TblRangoPerdidaEstudio.Merge(ds.Tables(0))
            Return rangos
        End Function

        ''' <summary>
        ''' Relates the threat to the category of the study on the caller's db; returns the new id.
        ''' </summary>
        Public Function InsertarRiesgoAmenazaEstudio(ByVal fila As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.InsertarRiesgoAmenazaEstudio
            ' The new id is read with SCOPE_IDENTITY in the same batch and converted with CInt.
            ' The caller's db stays open.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioCategoria", fila.idEstudioCategoria)
            params(1) = New CmdParameter("@idRiesgoAmenaza", fila.idRiesgoAmenaza)
            Return CInt(db.ExecuteScalar("INSERT INTO RiesgoAmenazaEstudio (idEstudioCategoria, idRiesgoAmenaza) VALUES (@idEstudioCategoria, @idRiesgoAmenaza); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The relation is deleted on the caller's db. The threat's seleccion in EstudioAmenaza is
        ''' not changed by this statement.
        ''' </summary>
        Public Sub EliminarRiesgoAmenazaEstudio(ByVal idRiesgoAmenazaEstudio As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.EliminarRiesgoAmenazaEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idRiesgoAmenazaEstudio", idRiesgoAmenazaEstudio)
            db.ExecuteCommand("DELETE FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenazaEstudio = @idRiesgoAmenazaEstudio", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' How many categories of the study the threat is still related to, read on the caller's db.
        ''' </summary>
        Public Function ContarAmenazaEnRiesgoAmenazaEstudio(ByVal idAmenaza As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ContarAmenazaEnRiesgoAmenazaEstudio
            ' This counts relation rows, not distinct categories. It runs on the caller's db, so
            ' it sees that db's uncommitted changes. A result of 0 means no category of the study
            ' still relates the threat.
            Dim sql As String = "SELECT COUNT(*) FROM RiesgoAmenazaEstudio rae " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
                " WHERE ra.idAmenaza = @idAmenaza AND ec.idEstudio = @idEstudio"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idAmenaza", idAmenaza)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
        End Function

        ''' <summary>
        ''' One row per critical category of the study: the highest inherent risk value among its
        ''' threats and how many they are. The meaning is filled in by the caller.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarRiesgoInherentePorCategoriaRiesgo
            ' Only categories with seleccionCategoria = 1 are summarised. A selected category with
            ' no threat that has an inherent risk produces no row.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(SelectTotalesCategoria & " WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1 " & AgruparCategoria & " ORDER BY ec.idCategoriaRiesgo", params)
        End Function

        ''' <summary>
        ''' How many threats of the category fall in each inherent risk level (nivelRiesgo), with one
        ''' idRiesgoAmenazaEstudio of the category to go on from.
        ''' </summary>
        Public Function ConsultarNivelRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarNivelRiesgoInherentePorCategoriaRiesgo
            ' Each level row counts distinct study threats. It takes the smallest
            ' idRiesgoAmenazaEstudio of the group as a fixed representative that later lookups can
            ' start from. Levels with no threats in the category give no row.
            Dim sql As String = "SELECT ri.idNivel, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS nivelRiesgo, MIN(rae.idRiesgoAmenazaEstudio) AS idRiesgoAmenazaEstudio, " & _
                " ec.idCategoriaRiesgo, ec.idEstudio " & FromRiesgoAmenaza & _
                " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo " & _
                " GROUP BY ri.idNivel, ec.idCategoriaRiesgo, ec.idEstudio ORDER BY ri.idNivel"
            Return Consultar(sql, ParametrosEstudioCategoria(idEstudio, idCategoriaRiesgo))
        End Function

        ''' <summary>
        ''' The totals of one category, with the meaning its company gives to the risk value.
        ''' </summary>
        Public Function ConsultarDatosCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarDatosCategoriaRiesgo
            ' The totals query becomes derived table t. The meaning subquery is correlated on
            ' t.RiesgoInherente, but t names that column RInherente, so Replace rewrites the
            ' reference. MAX turns several matching texts into one. When no meaning matches, the
            ' result is null. Example: RInherente 12 for company 4 looks up the text that company
            ' 4 gives to value 12.
            Dim sql As String = "SELECT t.*, " & DaoEstudioArea.SelectSignificadoRiesgo.Replace("t.RiesgoInherente", "t.RInherente") & " AS significadoRiesgo FROM (" & _
                SelectTotalesCategoria & " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo " & AgruparCategoria & ") t"
            Return Consultar(sql, ParametrosEstudioCategoria(idEstudio, idCategoriaRiesgo))
        End Function

        ''' <summary>
        ''' The threats are those of one category and one inherent risk level. DISTINCT keeps each
        ''' study threat once, so the per-range counts are not inflated by several relations.
        ''' </summary>
        Public Function ConsultarDistribucionAmenazasEnRangosDePerdida(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarDistribucionAmenazasEnRangosDePerdida
            Dim amenazas As String = "SELECT DISTINCT ea.idEstudioAmenaza, ea.idRango " & FromRiesgoAmenaza & _
                " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo AND ri.idNivel = @idNivel"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            params(2) = New CmdParameter("@idNivel", idNivel)
            Dim rangos As DsRangoPerdidaEstudio = ConsultarDistribucion(amenazas, params)
            ' The distribution SQL does not return the category or the level. They are written
            ' onto each row here, so a later drill-down knows which cell it came from. The change
            ' is in memory only.
            For Each fila As DsRangoPerdidaEstudio.TblRangoPerdidaEstudioRow In rangos.TblRangoPerdidaEstudio
                fila.idCategoriaRiesgo = idCategoriaRiesgo
                fila.idNivel = idNivel
            Next
            Return rangos
        End Function

        ''' <summary>
        ''' Only the lookup by idEstudioCategoria uses this text. It needs no threat data, so it
        ''' starts from EstudioCategoria.
        ''' </summary>
        Private Const SelectIdentificadoresCategoria As String = "SELECT ec.idEstudioCategoria, ec.idEstudio, ec.idCategoriaRiesgo, cr.descripcionCategoria, cr.idEmpresa " & _
            " FROM EstudioCategoria ec INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo "

        Public Function CargarIdentificadoresDeEstudioAndCategoriaRiesgo(ByVal idRiesgoAmenazaEstudio As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.CargarIdentificadoresDeEstudioAndCategoriaRiesgo
            ' The joins are all INNER, so an unknown idRiesgoAmenazaEstudio, or a relation whose
            ' category row is missing, returns an empty table.
            Dim sql As String = "SELECT rae.idRiesgoAmenazaEstudio, rae.idRiesgoAmenaza, ec.idEstudioCategoria, ec.idEstudio, ec.idCategoriaRiesgo, cr.descripcionCategoria, cr.idEmpresa " & _
                " FROM RiesgoAmenazaEstudio rae INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
                " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo WHERE rae.idRiesgoAmenazaEstudio = @idRiesgoAmenazaEstudio"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idRiesgoAmenazaEstudio", idRiesgoAmenazaEstudio)
            Return Consultar(sql, params)
        End Function

        Public Function CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            Return Consultar(SelectIdentificadoresCategoria & " WHERE ec.idEstudioCategoria = @idEstudioCategoria", params)
        End Function

        Public Function ConsultarAmenazasPorRangoPerdidaAndCategoria(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarAmenazasPorRangoPerdidaAndCategoria
            ' The filters are the same ones ConsultarDistribucionAmenazasEnRangosDePerdida uses,
            ' plus the loss range, so the result lists the threats behind one range count.
            ' DISTINCT runs over all the selected columns, so a threat held through two relation
            ' rows of the category appears twice.
            Dim sql As String = "SELECT DISTINCT rae.idRiesgoAmenazaEstudio, rae.idRiesgoAmenaza, ec.idEstudioCategoria, ec.idEstudio, ec.idCategoriaRiesgo, cr.descripcionCategoria, " & _
                " ea.idEmpresa, ea.idEstudioAmenaza, a.idAmenaza, a.descripcionAmenaza, ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS RInherente " & _
                FromRiesgoAmenaza & " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo AND ri.idNivel = @idNivel AND ea.idRango = @idRango ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            params(2) = New CmdParameter("@idNivel", idNivel)
            params(3) = New CmdParameter("@idRango", idRango)
            Return Consultar(sql, params)
        End Function

    End Class
End Namespace
