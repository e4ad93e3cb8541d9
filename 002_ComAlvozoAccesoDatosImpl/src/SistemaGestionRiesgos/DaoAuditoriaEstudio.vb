' Keeps INT_AuditoriaEstudio records that tie a company and module to an optional study, work and
' fiscal year, and seeds a study's risk categories from audit questionnaire answers. Each method
' gets its own IDataBase from LocalizadorAccesoDatos, so calls share no state and run
' independently. Optional string values follow one rule: an empty string, or Nothing, which VB's =
' treats as equal to "", is stored or searched as DBNull. InsertarCategoriaRiesgoDesdeAuditoria
' assigns posicionCategoria and MarcarCuatroCategorias reads it, so the ranking insert has to run
' before the marking.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Unlike DaoAreaCategoria, it implements no interface and takes no db from callers.
    ''' </summary>
    Public Class DaoAuditoriaEstudio
        ''' <summary>
        ''' Returns the new idAuditoriaEstudio through SCOPE_IDENTITY in the same batch. idEmpresa
        ''' and modulo are always sent as given; the three optional fields become DBNull when empty.
        ''' </summary>
        Public Function InsertarAuditoriaEstudio(ByVal idEmpresa As Integer, ByVal modulo As String, ByVal idEstudio As String, ByVal idTrabajo As String, ByVal annoFiscal As String) As Integer
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim querySql As String = "INSERT INTO INT_AuditoriaEstudio (" & _
                                                    "idEmpresa, " & _
                                                    "modulo, " & _
                                                    "idEstudio, " & _
                                                    "idTrabajo, " & _
                                                    "annoFiscal" & _
                                                ") VALUES (" & _
                                                    "@idEmpresa, " & _
                                                    "@modulo, " & _
                                                    "@idEstudio, " & _
                                                    "@idTrabajo, " & _
                                                    "@annoFiscal" & _
                                                "); SELECT SCOPE_IDENTITY(); "


            ' Upper bound 4 gives five slots, one for each column in the INSERT.
            Dim cmdParameters As CmdParameter() = New CmdParameter(4) {}

            cmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmdParameters(1) = New CmdParameter("@modulo", modulo)

            ' For example, idEstudio "" stores NULL, while "15" is sent as the string "15".
            If idEstudio = "" Then
                cmdParameters(2) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                cmdParameters(2) = New CmdParameter("@idEstudio", idEstudio)
            End If

            If idTrabajo = "" Then
                cmdParameters(3) = New CmdParameter("@idTrabajo", DBNull.Value)
            Else
                cmdParameters(3) = New CmdParameter("@idTrabajo", idTrabajo)
            End If

            If annoFiscal = "" Then
                cmdParameters(4) = New CmdParameter("@annoFiscal", DBNull.Value)
            Else
                cmdParameters(4) = New CmdParameter("@annoFiscal", annoFiscal)
            End If

            Return CInt(db.ExecuteScalar(querySql, CommandType.Text, cmdParameters))
        End Function

        ''' <summary>
        ''' Overwrites all three optional fields, so passing "" clears a stored value to NULL
        ''' instead of keeping it. Returns the value that ExecuteNonQuery reports.
        ''' </summary>
        Public Function ActualizarAuditoriaEstudio(ByVal idAuditoriaEstudio As Integer, ByVal idEstudio As String, ByVal idTrabajo As String, ByVal annoFiscal As String) As Integer
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim querySql As String = "UPDATE INT_AuditoriaEstudio " & _
                                        " SET idEstudio = @idEstudio, " & _
                                            "idTrabajo = @idTrabajo, " & _
                                            "annoFiscal = @annoFiscal " & _
                                            "WHERE idAuditoriaEstudio = @idAuditoriaEstudio "


            Dim cmdParameters As CmdParameter() = New CmdParameter(3) {}


            If idEstudio = "" Then
                cmdParameters(0) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                cmdParameters(0) = New CmdParameter("@idEstudio", idEstudio)
            End If

            If idTrabajo = "" Then
                cmdParameters(1) = New CmdParameter("@idTrabajo", DBNull.Value)
            Else
                cmdParameters(1) = New CmdParameter("@idTrabajo", idTrabajo)
            End If

            If annoFiscal = "" Then
                cmdParameters(2) = New CmdParameter("@annoFiscal", DBNull.Value)
            Else
                cmdParameters(2) = New CmdParameter("@annoFiscal", annoFiscal)
            End If

            cmdParameters(3) = New CmdParameter("@idAuditoriaEstudio", idAuditoriaEstudio)

            Return db.ExecuteNonQuery(querySql, CommandType.Text, cmdParameters)
        End Function

        Public Function ConsultarAuditoriaEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As String, ByVal idAuditoria As String, ByVal ano As String) As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' Each optional filter has the form IsNull(@p, IsNull(col, 0)). When @p is NULL, the
            ' right side equals the left, so every row passes and the filter is skipped; otherwise
            ' IsNull(col, 0) must equal @p. For example, idAuditoria "7" keeps rows with idTrabajo
            ' 7, and a row with NULL idTrabajo counts as 0, so it matches only when "0" is passed.
            ' idEmpresa is always required.
            Dim query As String = "SELECT * " & _
                                    "FROM INT_AuditoriaEstudio " & _
                                    "WHERE idEmpresa = @idEmpresa AND " & _
                                        "IsNull(idEstudio, 0) = IsNull(@idEstudio, IsNull(idEstudio, 0)) AND " & _
                                        "IsNull(idTrabajo, 0) = IsNull(@idAuditoria, IsNull(idTrabajo, 0)) AND " & _
                                        "IsNull(annoFiscal, 0) = IsNull(@ano, IsNull(annoFiscal, 0))"

            Dim ds As DataSet = New DataSet()
            Dim cmdParameters As CmdParameter() = New CmdParameter(3) {}

            cmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            If idEstudio = "" Then
                cmdParameters(1) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                cmdParameters(1) = New CmdParameter("@idEstudio", idEstudio)
            End If
            If idAuditoria = "" Then
                cmdParameters(2) = New CmdParameter("@idAuditoria", DBNull.Value)
            Else
                cmdParameters(2) = New CmdParameter("@idAuditoria", idAuditoria)
            End If
            If ano = "" Then
                cmdParameters(3) = New CmdParameter("@ano", DBNull.Value)
            Else
                cmdParameters(3) = New CmdParameter("@ano", ano)
            End If

            db.ExecuteQuery(ds, query, CommandType.Text, cmdParameters)

            Return ds
        End Function

        Public Sub CopiaAuditoria(ByVal idEstudio As Integer)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim query As String = "SP_CopiaAuditoria"

            Dim cmd(0) As CmdParameter
            cmd(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteNonQuery(query, CommandType.StoredProcedure, cmd)
        End Sub

        ''' <summary>
        ''' Inserts one EstudioCategoria row for each risk category whose weighted audit score, for
        ''' the given company, fiscal year and work, is above zero, and numbers the rows by score.
        ''' Returns the ExecuteNonQuery value.
        ''' </summary>
        Public Function InsertarCategoriaRiesgoDesdeAuditoria(ByVal idEstudio As Integer, ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal anoFiscal As Integer, ByVal Trabajo As Integer) As Integer
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' The derived table MatrizDePlaneacion scores each factor and work: pesoFactor =
            ' ponderacionfactor × SUM(pesoRespuestas) / 100, and Resultado = pesoCategoriaFactor /
            ' 100 × pesoFactor. For example, ponderacionfactor 40 with answers summing to 50 gives
            ' pesoFactor 20.00, and pesoCategoriaFactor 25 then gives Resultado 5.00. The outer
            ' query sums Resultado per category, drops sums not above 0 after rounding to
            ' decimal(10,2), and uses Row_Number over the descending sum as posicionCategoria. So
            ' a category at 5.00 gets position 1 and one at 3.20 gets position 2; ties get
            ' distinct positions in an order SQL does not fix.
            Dim query As String = "INSERT INTO EstudioCategoria (idCategoriaRiesgo, idEstudio, idUsuario, posicionCategoria) " & _
                                    "SELECT idCategoriaRiesgo, @idEstudio, @idUsuario, " & _
                                    "Row_Number() OVER (ORDER BY CONVERT(Decimal(10,2), SUM(Resultado)) DESC) " & _
                                    "FROM ( " & _
                                    "SELECT idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, " & _
                                    "FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, " & _
                                    "ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, " & _
                                    "(ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, " & _
                                    "TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo, FactorRiesgoCategoriaInternas.pesoCategoriaFactor, " & _
                                    "(FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado " & _
                                    "FROM RespuestaFactorRiesgoTrabajoAud LEFT JOIN factorRiesgotipoauditoria " & _
                                    "ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo " & _
                                    "LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso " & _
                                    "LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria " & _
                                    "LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo " & _
                                    "LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria " & _
                                    "WHERE RespuestaFactorRiesgoTrabajoAud.idEmpresa = @idEmpresa " & _
                                    "AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal " & _
                                    "AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa " & _
                                    "AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal " & _
                                    "AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal " & _
                                    "AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa " & _
                                    "AND FactorRiesgoCategoriaInternas.idTipoAuditoria = TrabajoAuditoria.idTipoAuditoria " & _
                                    "AND FactorRiesgoTipoAuditoria.idTipoAuditoria = TrabajoAuditoria.idTipoAuditoria " & _
                                    "AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria = IsNull(@idTrabajo, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria) " & _
                                    "GROUP BY idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, " & _
                                    "RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, " & _
                                    "ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo, " & _
                                    "FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, " & _
                                    "RespuestaFactorRiesgoTrabajoAud.annoFiscal) AS MatrizDePlaneacion " & _
                                    "GROUP BY idCategoriaRiesgo, idTrabajoAuditoria, idEmpresa, annoFiscal " & _
                                    "HAVING CONVERT(decimal(10,2), SUM(Resultado)) > 0 "

            ' Trabajo is an Integer, never DBNull, so the IsNull(@idTrabajo, …) fallback does not
            ' apply and rows are limited to that one work. With company and year also fixed, the
            ' outer GROUP BY yields one row per category.
            Dim cmd(4) As CmdParameter
            cmd(0) = New CmdParameter("@idEstudio", idEstudio)
            cmd(1) = New CmdParameter("@idUsuario", idUsuario)
            cmd(2) = New CmdParameter("@idEmpresa", idEmpresa)
            cmd(3) = New CmdParameter("@annoFiscal", anoFiscal)
            cmd(4) = New CmdParameter("@idTrabajo", Trabajo)

            ' The function name is assigned instead of using Return; the result is whatever
            ' ExecuteNonQuery reports.
            InsertarCategoriaRiesgoDesdeAuditoria = db.ExecuteNonQuery(query, CommandType.Text, cmd)
        End Function

        ''' <summary>
        ''' Flags positions 1 through 4 of the study as selected. Rows at higher positions are left
        ''' as they are, not reset to 0, and rows with a NULL position are not touched. A study with
        ''' fewer than four ranked categories simply has all of them flagged.
        ''' </summary>
        Public Sub MarcarCuatroCategorias(ByVal idEstudio As Integer)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim query As String = "UPDATE EstudioCategoria " & _
                                    "SET seleccionCategoria = 1 " & _
                                    "WHERE idEstudio = @idEstudio " & _
                                    "AND posicionCategoria <= 4"

            Dim cmd(0) As CmdParameter
            cmd(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteNonQuery(query, CommandType.Text, cmd)
        End Sub

        ''' <summary>
        ''' True when at least one audit record of the company has this idEstudio; TOP 1 is enough
        ''' because only existence matters. Unlike the other methods, idEstudio is passed as given,
        ''' and an empty string is not turned into DBNull.
        ''' </summary>
        Public Function ExisteEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As String) As Boolean
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim query As String = "SELECT TOP 1 IdEstudio " & _
                                    "FROM INT_AuditoriaEstudio " & _
                                    "WHERE idEmpresa = @idEmpresa " & _
                                    "AND idEstudio = IsNull(@idEstudio, idEstudio) "

            Dim ds As DataSet = New DataSet()
            Dim cmd(1) As CmdParameter

            cmd(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmd(1) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(ds, query, CommandType.Text, cmd)

            ' Reads the first table filled by ExecuteQuery; a row count of zero means no match.
            ExisteEstudio = ds.Tables(0).Rows.Count > 0
        End Function
    End Class
End Namespace
