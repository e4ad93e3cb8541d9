' Reads and writes AreaCategoria rows, which pair a study area with a study category and carry an
' ocurrencia value, and moves them in and out of the typed DsAreaCategoria dataset. Query methods
' get their own IDataBase from LocalizadorAccesoDatos and copy the untyped result into
' TblAreaCategoria with Merge. Write methods use the db the caller passes in, so several writes
' can go through the same instance. GuardarEscenarioArea is the saving entry point: it checks the
' key of the first row and sends it to InsertarAreaCategoria or ActualizarAreaCategoria, and both
' leave the resulting key in that row.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Keeps no state between calls; the only thing callers share with it is the db they pass to
    ''' the write methods.
    ''' </summary>
    Public Class DaoAreaCategoria
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria


        Public Function ConsultarAmenazasEnAreaAndCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsAreaCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.ConsultarAmenazasEnAreaAndCategoria
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' Lists the threats chosen for the study (seleccion=1) that are attached to the given
            ' study area through EstudioAmenazaArea and that also appear among the risks of the
            ' given study category through RiesgoAmenaza and RiesgoAmenazaEstudio. There is no
            ' DISTINCT, so a threat linked to several risks of the category gives one row per
            ' link.
            Dim querySql As String = "SELECT eao.idEstudioArea, ec.idEstudioCategoria, a.idAmenaza ," & _
                                     "a.descripcionAmenaza " & _
                                     "FROM Amenaza a, EstudioAmenazaArea eaa, EstudioAmenaza ea, " & _
                                     "EstudioArea eao, EstudioCategoria ec, RiesgoAmenazaEstudio rae, " & _
                                     "RiesgoAmenaza ra " & _
                                     "WHERE eaa.idEstudioArea = @idEstudioArea " & _
                                     "AND eaa.idEstudioAmenaza=ea.idEstudioAmenaza " & _
                                     "AND ea.idAmenaza=a.idAmenaza " & _
                                     "AND eaa.idEstudioArea = eao.idEstudioArea " & _
                                     "AND ec.idEstudioCategoria = @idEstudioCategoria " & _
                                     "AND ec.idEstudioCategoria = rae.idEstudioCategoria " & _
                                     "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
                                     "AND ra.idAmenaza = ea.idAmenaza " & _
                                     "AND ea.seleccion=1 " & _
                                     "ORDER BY a.idAmenaza"
            Dim ds As LogicaNegocio.DsAreaCategoria = New LogicaNegocio.DsAreaCategoria
            Dim dsTmp As DataSet = New DataSet()
            ' The array bound is the upper index, so CmdParameter(1) holds two slots, one for each
            ' SQL parameter.
            Dim cmdParameters As CmdParameter() = New CmdParameter(1) {}
            cmdParameters(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            cmdParameters(1) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(dsTmp, querySql, CommandType.Text, cmdParameters)

            ' Merge copies the rows of the first result table into the typed table, matching
            ' columns by name, so the query's column names must match TblAreaCategoria's.
            ds.TblAreaCategoria.Merge(dsTmp.Tables(0))

            Return ds

        End Function

        Public Function ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsAreaCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            ' Returns the stored pair, if any, so callers can read its key and ocurrencia. An
            ' empty table means the pair has not been saved yet.
            Dim querySql As String = "SELECT ac.idAreaCategoria, ac.ocurrencia " & _
                                     "FROM AreaCategoria ac " & _
                                     "WHERE ac.idEstudioArea = @idEstudioArea " & _
                                     "AND ac.idEstudioCategoria =@idEstudioCategoria"

            Dim ds As LogicaNegocio.DsAreaCategoria = New LogicaNegocio.DsAreaCategoria
            Dim dsTmp As DataSet = New DataSet()
            Dim cmdParameters As CmdParameter() = New CmdParameter(1) {}
            cmdParameters(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            cmdParameters(1) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(dsTmp, querySql, CommandType.Text, cmdParameters)

            ds.TblAreaCategoria.Merge(dsTmp.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Only row 0 of TblAreaCategoria is read, so the dataset must hold at least one row and
        ''' any later rows are ignored. A null or non-positive key means insert and a positive one
        ''' means update: idAreaCategoria null or 0 goes to InsertarAreaCategoria, and 12 goes to
        ''' ActualizarAreaCategoria. In both cases the method returns the row's key after the call.
        ''' </summary>
        Public Function GuardarEscenarioArea(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.GuardarEscenarioArea
            If (Not areaCategoria.TblAreaCategoria(0).IsidAreaCategoriaNull()) Then
                If (areaCategoria.TblAreaCategoria(0).idAreaCategoria > 0) Then
                    Return ActualizarAreaCategoria(areaCategoria, db)
                Else
                    Return InsertarAreaCategoria(areaCategoria, db)
                End If
            Else
                Return InsertarAreaCategoria(areaCategoria, db)
            End If
        End Function

        Public Function InsertarAreaCategoria(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.InsertarAreaCategoria

            ' SCOPE_IDENTITY() in the same batch returns the identity created by this INSERT, so
            ' ExecuteScalar yields the new key. ocurrencia is not part of the insert; only
            ' ActualizarAreaCategoria writes it.
            Dim querySql As String = "INSERT INTO AreaCategoria (" & _
                                                               "	idEstudioArea," & _
                                                               "	idEstudioCategoria" & _
                                                                    ") VALUES(" & _
                                                                    " @idEstudioArea," & _
                                                                    "	@idEstudioCategoria" & _
                                                                        ")" & _
                                                                        "; SELECT SCOPE_IDENTITY(); "

            Dim cmdParameters As CmdParameter() = New CmdParameter(1) {}
            cmdParameters(0) = New CmdParameter("@idEstudioArea", areaCategoria.TblAreaCategoria(0).idEstudioArea)
            cmdParameters(1) = New CmdParameter("@idEstudioCategoria", areaCategoria.TblAreaCategoria(0).idEstudioCategoria)

            ' CInt converts the numeric value that SCOPE_IDENTITY returns. Writing it back into
            ' row 0 makes a later GuardarEscenarioArea on the same dataset take the update path.
            Dim idAreaCategoria As Integer = CInt(db.ExecuteScalar(querySql, CommandType.Text, cmdParameters))
            areaCategoria.TblAreaCategoria(0).idAreaCategoria = idAreaCategoria
            Return idAreaCategoria

        End Function

        Public Function ActualizarAreaCategoria(ByVal areaCategoria As LogicaNegocio.DsAreaCategoria, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.ActualizarAreaCategoria

            ' Rewrites all three columns from row 0, keyed by its idAreaCategoria. If no row has
            ' that key, nothing changes, but the key is still returned.
            Dim querySql As String = "UPDATE AreaCategoria SET idEstudioArea = @idEstudioArea, " & _
                                                              "idEstudioCategoria = @idEstudioCategoria, " & _
                                                              "ocurrencia = @ocurrencia " & _
                                                              "WHERE idAreaCategoria = @idAreaCategoria"

            Dim cmdParameters As CmdParameter() = New CmdParameter(3) {}
            cmdParameters(0) = New CmdParameter("@idEstudioArea", areaCategoria.TblAreaCategoria(0).idEstudioArea)
            cmdParameters(1) = New CmdParameter("@idEstudioCategoria", areaCategoria.TblAreaCategoria(0).idEstudioCategoria)
            cmdParameters(2) = New CmdParameter("@ocurrencia", areaCategoria.TblAreaCategoria(0).ocurrencia)
            cmdParameters(3) = New CmdParameter("@idAreaCategoria", areaCategoria.TblAreaCategoria(0).idAreaCategoria)

            db.ExecuteScalar(querySql, CommandType.Text, cmdParameters)
            ' The ExecuteScalar result is not used; the return value is the key already in the
            ' row.
            Dim idAreaCategoria As Integer = areaCategoria.TblAreaCategoria(0).idAreaCategoria
            areaCategoria.TblAreaCategoria(0).idAreaCategoria = idAreaCategoria
            Return idAreaCategoria

        End Function

        Public Function ReporteRelacionAreasCategoriasRiesgo(ByVal IdEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.ReporteRelacionAreasCategoriasRiesgo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Joins every area-category pair of the study to the area's name and the risk
            ' category's description. All joins are inner, so a pair whose area or category rows
            ' are missing drops out. The result is a plain DataSet, not the typed one.
            Dim querySql As String = "SELECT ao.idArea,ao.nombreArea,cr.idCategoriaRiesgo,cr.descripcionCategoria,ac.ocurrencia" & " " & _
                                          "FROM AreaCategoria ac,EstudioCategoria ec, CategoriaRiesgo cr,  EstudioArea ea, AreaOrganizacional ao " & " " & _
                                          "WHERE ec.idEstudio = @idEstudio" & " " & _
                                          "AND ac.idEstudioCategoria = ec.idEstudioCategoria " & " " & _
                                          "AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & " " & _
                                          "AND ac.idEstudioArea = ea.idEstudioArea " & " " & _
                                          "AND ao.idArea = ea.idArea " & " " & ""

            Dim dsTmp As DataSet = New DataSet()
            Dim cmdParameters As CmdParameter() = New CmdParameter(0) {}

            cmdParameters(0) = New CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(dsTmp, querySql, CommandType.Text, cmdParameters)
            Return dsTmp
        End Function

        ''' <summary>
        ''' Deletes the relation on the caller's db.
        ''' </summary>
        Public Sub EliminarAreaCategoria(ByVal idAreaCategoria As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoAreaCategoria.EliminarAreaCategoria
            Dim cmdParameters As CmdParameter() = New CmdParameter(0) {}
            cmdParameters(0) = New CmdParameter("@idAreaCategoria", idAreaCategoria)
            ' Removes only rows with this key; an unknown key deletes nothing.
            db.ExecuteCommand("DELETE FROM AreaCategoria WHERE idAreaCategoria = @idAreaCategoria", CommandType.Text, cmdParameters)
        End Sub

    End Class
End Namespace
