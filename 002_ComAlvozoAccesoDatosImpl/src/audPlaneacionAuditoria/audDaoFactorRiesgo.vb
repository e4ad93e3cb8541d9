' Reads and writes risk factors (FactorRiesgo), their answers (RespuestaFactor) and the tables
' that attach factors to sectors and audit types. The data sits on two levels. The "Clase" tables
' (FactorRiesgoSectorClase, FactorRiesgoTipoAuditoriaClase) hold which factors belong to a sector
' or audit type. FactorRiesgoSector and FactorRiesgoTipoAuditoria hold the factors actually
' chosen, with a weight, per company and fiscal year, and the "Elegibles" queries subtract the
' second level from the first. Each method runs one parameterized SQL statement through an
' IDataBase, either resolved from LocalizadorAccesoDatos or passed in by the caller, and queries
' copy the first result table into a typed dataset. GuardarFactorRiesgo decides between
' InsertarFactor and ActualizarFactor from the row's id.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria

Namespace audPlaneacionAuditoria
''' <summary>
''' The class has no fields, so each call stands alone and the database is the only state shared
''' between calls; methods that receive a db argument run on the caller's connection, the rest fetch
''' their own.
''' </summary>
Public Class audDaoFactorRiesgo
    Implements IaudDaoFactorRiesgo

    ''' <summary>
    ''' Consulta los factores de auditoria ya guardados para un sector,  con su respectivo annofiscal y id de la empresa Auditora
    ''' </summary>
    ''' <param name="idempresa"></param>
    ''' <param name="idsector"></param>
    ''' <param name="AnnoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado
        ' The same locator lookup opens every method that is not handed a db; DirectCast throws
        ' InvalidCastException if the registered service does not implement IDataBase.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' IN returns each FactorRiesgo row at most once, however many FactorRiesgoSector rows
        ' match, and only the six listed catalog columns are returned, not the link's own
        ' ponderacion.
        Dim sql As String = "SELECT idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo " & _
                      "WHERE " & _
                      " idFactorRiesgo IN" & _
                      " ( " & _
                      " SELECT idfactorRiesgo " & _
                      " FROM factorRiesgoSector " & _
                      " WHERE idSector = @idSector AND idEmpresa = @idEmpresa AND annoFiscal = @annoFiscal " & _
                      ") "


        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@idSector", idSector), New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        ' Merge copies dsTemp's first table into the typed TblFactorRiesgo; when no factor is
        ' linked the typed table comes back empty, not Nothing.
        Return data
    End Function

    ''' <summary>
    ''' Produces one row per factor and answer pair for the factors chosen in the sector, company
    ''' and year; the INNER JOIN drops chosen factors that have no RespuestaFactor rows. For
    ''' example, a chosen factor with four answers gives four rows, and a chosen factor with none
    ''' gives no row.
    ''' </summary>
    Public Function ReporteFactoresRiesgoPorSector(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ReporteFactoresRiesgoPorSector
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT factorriesgo.*, " & _
                    "respuestafactor.idRespuestaFactor,respuestafactor.descripcionRespuesta,respuestafactor.pesoRespuesta   " & _
                  "FROM FactorRiesgo                                                  " & _
                    "INNER JOIN respuestafactor                                        " & _
                    "ON factorriesgo.idFactorriesgo=respuestafactor.idFactorriesgo     " & _
                              "WHERE                                    " & _
                                  "FactorRiesgo.idFactorRiesgo IN (                                                               " & _
                                                              "SELECT idFactorRiesgo                                             " & _
                                                            "FROM FactorRiesgoSector                                   " & _
                                      "WHERE idSector=@idSector AND idEmpresa = @idEmpresa AND annoFiscal = @annoFiscal ) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector), New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@AnnoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        ' Answer columns that the typed TblFactorRiesgo lacks are added by Merge under its default
        ' MissingSchemaAction.Add, so callers can read idRespuestaFactor, descripcionRespuesta and
        ' pesoRespuesta from the returned rows.
        Return data
    End Function


    ''' <summary>
    ''' Permite consultar todos los factores de riesgo generales que aun no se asocian a un sector, recibe por parametro los identificadores necesarios para identificar la accion
    ''' </summary>
    ''' <param name="idSector"></param>
    ''' <param name="idEmpresa"></param>
    ''' <param name="annoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoPorSector(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoSector Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorSector
        ' The outer query does not filter FactorRiesgo by company, so unlinked factors of every
        ' idEmpresa appear. For example, with factors 1 to 5 and link rows for sector 2, company 7
        ' and the given year covering 2 and 4, the result holds 1, 3 and 5.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Returns factors with no FactorRiesgoSector row for this sector, company and year. If the subquery
        ' yields any NULL idFactorRiesgo, NOT IN excludes every row and the result is empty.
        Dim sql As String = "SELECT factorriesgo.*  " & _
                  "FROM FactorRiesgo                                                 " & _
                    "WHERE                           " & _
                                             "factorriesgo.idFactorRiesgo NOT IN (                                                  " & _
                                                              "SELECT idFactorRiesgo                                             " & _
                                                             "FROM FactorRiesgoSector                                           " & _
                                                             "WHERE idSector=@idSector and idEmpresa = @idEmpresa and AnnoFiscal= @annoFiscal)  "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoSector


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector), New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgoSector.Merge(dsTemp.Tables(0))
        ' FactorRiesgo columns are merged into the sector table of DsFactorRiesgoSector, so
        ' columns absent from that table's schema are added by Merge rather than mapped.
        Return data
    End Function

    ''' <summary>
    ''' Returns one row per FactorRiesgoSector link of the sector, company and year, with the
    ''' factor's description joined in; links whose factor no longer exists in FactorRiesgo are
    ''' dropped by the INNER JOIN.
    ''' </summary>
    Public Function ConsultarFactoresRiesgoPorSectorSeleccion(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoSector Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorSectorSeleccion
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT f.descripcionFactor, ft.ponderacion,ft.* FROM FactorRiesgoSector  ft                                         " & _
                        "INNER JOIN FactorRiesgo f on f.idfactorriesgo=ft.idFactorriesgo            " & _
                        "WHERE ft.idSector=@idSector AND ft.idEmpresa = @idEmpresa  AND annofiscal= @annoFiscal  "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoSector


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector), New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgoSector.Merge(dsTemp.Tables(0))
        Return data
    End Function


    ''' <summary>
    ''' Writes one link row from the typed row's five values; no check is made first, so a row
    ''' already present for the same keys is left for the database to accept or reject.
    ''' </summary>
    Public Function InsertarFactorRiesgoSector(ByVal fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow) As Integer Implements IaudDaoFactorRiesgo.InsertarFactorRiesgoSector
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "INSERT INTO FactorRiesgoSector (idFactorRiesgo, idSector,  idEmpresa , annoFiscal, ponderacion) " & _
                    "VALUES(" & _
                    "@idFactorRiesgo, @idSector,@idEmpresa, @annoFiscal, @ponderacion" & _
                    "); "

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo), _
                                         New CmdParameter("@idSector", fila.idSector),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa), _
                                         New CmdParameter("@ponderacion", fila.ponderacion), _
                                         New CmdParameter("@annoFiscal", fila.annoFiscal)
        }

        Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
    End Function


    ''' <summary>
    ''' Removes a factor from the FactorRiesgoTipoAuditoriaClase catalog for the audit type id
    ''' passed as the second argument; with no company or year in the filter, the factor leaves that
    ''' audit type's eligible list for every company.
    ''' </summary>
    Public Sub EliminarFactorRiesgoTipoauditoriaclase(idFactorRiesgo As Integer, idSector As Integer) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgoTipoauditoriaclase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoTipoAuditoriaClase " & _
                "WHERE " & _
                "idTipoAuditoria = @idTipoauditoria and " & _
                      "      idFactorRiesgo = @idFactorRiesgo "

        Dim params = New CmdParameter() {
                                         New CmdParameter("@idTipoAuditoria", idSector),
                                         New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub
    ''' <summary>
    ''' Removes the catalog pairing in FactorRiesgoSectorClase; afterwards the factor no longer
    ''' shows in ConsultarFactoresRiesgoPorSectorClase, the sector "Elegibles" query or the two
    ''' QueTienenRespesta sector queries, whatever company or year.
    ''' </summary>
    Public Sub EliminarFactorRiesgoSectorClase(idFactorRiesgo As Integer, idSector As Integer) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgoSectorClase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoSectorClase " & _
                "WHERE " & _
                "idSector = @idSector and " & _
                      "      idFactorRiesgo = @idFactorRiesgo " & _
                   " "

        Dim params = New CmdParameter() {
                                         New CmdParameter("@idSector", idSector),
                                         New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Deletes every answer of the factor; afterwards ReporteFactoresRiesgoPorSector omits the
    ''' factor and the LEFT JOIN queries return it with null answer columns.
    ''' </summary>
    Public Sub EliminarRespuestasFactorRiesgo(idFactorRiesgo As Integer) Implements IaudDaoFactorRiesgo.EliminarRespuestasFactorRiesgo
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM respuestaFactor " & _
                "WHERE        idFactorRiesgo = @idFactorRiesgo " & _
                   " "

        Dim params = New CmdParameter() {
                                         New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' All four key values come from the typed row, so the row must carry sector, factor, company
    ''' and year; once deleted, the factor shows again in ConsultarFactoresRiesgoPorSector and in
    ''' the sector "Elegibles" query.
    ''' </summary>
    Public Sub EliminarFactorRiesgoSector(fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgoSector
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoSector " & _
                "WHERE " & _
                      "idSector = @idSector and " & _
                      "      idFactorRiesgo = @idFactorRiesgo and " & _
                      "      idEmpresa = @idEmpresa and annoFiscal= @annoFiscal "

        Dim params = New CmdParameter() {
                                         New CmdParameter("@idSector", fila.idSector),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa),
                                         New CmdParameter("@annoFiscal", fila.annoFiscal)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub


    ''' <summary>
    ''' Guarda la ponderacion ingresada para un factor de riesgo en una empresayun anno fiscal determinada
    ''' </summary>
    ''' <param name="fila"></param>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GuardarPonderacionFactor(fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, db As IDataBase) As Object Implements IaudDaoFactorRiesgo.GuardarPonderacionFactor
        ' isnull(@idTipoAuditoria, idTipoAuditoria) makes the audit type optional. With a value
        ' such as 3, only that audit type's row is updated. With DBNull the condition becomes
        ' idTipoAuditoria = idTipoAuditoria, so the weight is written to every audit type of that
        ' factor, company and year, except rows whose idTipoAuditoria is NULL, because NULL = NULL
        ' is not true.
        Dim sql As String = "UPDATE FactorRiesgoTipoAuditoria SET ponderacionFactor = @ponderacionFactor " & _
                     "WHERE idFactorRiesgo = @idFactorRiesgo AND " & _
                      " idEmpresa = @idEmpresa AND AnnoFiscal= @AnnoFiscal AND idTipoAuditoria = isnull(@idTipoAuditoria, idTipoAuditoria)"

        ' IsidTipoAuditoriaNull is checked before the value is read, because reading a null column
        ' through the typed property throws; CObj gives both branches of If the Object type so
        ' DBNull.Value and an Integer can share one expression.
        Dim params = New CmdParameter() {New CmdParameter("@ponderacionFactor", fila.ponderacionFactor),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa),
        New CmdParameter("@annoFiscal", fila.AnnoFiscal), New CmdParameter("@idTipoAuditoria", If(fila.IsidTipoAuditoriaNull, DBNull.Value, CObj(fila.idTipoAuditoria)))}

        db.ExecuteCommand(sql, CommandType.Text, params)
        ' The factor id from the row is returned whether or not any row was updated, so a missing
        ' assignment is not reported to the caller.
        Return fila.idFactorRiesgo
    End Function

    ''' <summary>
    ''' Unlike GuardarPonderacionFactor, every key here must match exactly and none is optional; if
    ''' the link row does not exist nothing is written and no row is inserted.
    ''' </summary>
    Public Function GuardarPonderacionFactorSector(fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow, db As IDataBase) As Object Implements IaudDaoFactorRiesgo.GuardarPonderacionFactorSector
        Dim sql As String = "UPDATE FactorRiesgoSector SET ponderacion = @ponderacionFactor " & _
                     "WHERE idFactorRiesgo = @idFactorRiesgo AND " & _
                      " idEmpresa = @idEmpresa AND AnnoFiscal= @AnnoFiscal and idSector=@idSector"

        Dim params = New CmdParameter() {New CmdParameter("@ponderacionFactor", fila.ponderacion),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa),
        New CmdParameter("@AnnoFiscal", fila.annoFiscal), New CmdParameter("@idSector", fila.idSector)}

        db.ExecuteCommand(sql, CommandType.Text, params)
        Return fila.idFactorRiesgo
    End Function

    ''' <summary>
    ''' Permite consultar los factores guardados asociados a un tipo de auditoria por empresa y annofiscal determinado
    ''' </summary>
    ''' <param name="idTipoAuditoria"></param>
    ''' <param name="idempresa"></param>
    ''' <param name="AnnoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoPorTipoAuditoria(idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoria
        ' Returns the full catalog rows (SELECT *) of the factors assigned to the audit type,
        ' company and year, each at most once because of IN; the assignment's own weight is not
        ' included.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT *                                    " & _
                            "FROM FactorRiesgo                                                 " & _
                                "WHERE                                        " & _
                                "idFactorRiesgo  IN (                                                               " & _
                                                     "SELECT idFactorRiesgo                                             " & _
                                                     "FROM FactorRiesgoTipoAuditoria                                    " & _
                                                     "WHERE idtipoAuditoria=@idTipoAuditoria AND annoFiscal = @annoFiscal and idEmpresa= @idEmpresa  ) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoTipoAuditoria


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
                                         New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgoTipoAuditoria.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    ''' One row per FactorRiesgoTipoAuditoria assignment for the audit type, company and year, with
    ''' the catalog description joined in; ft.* brings the assignment's own columns, including its
    ''' weight.
    ''' </summary>
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT f.descripcionFactor, ft.ponderacionFactor,ft.* FROM FactorRiesgoTipoAuditoria  ft                                         " & _
                            "INNER JOIN FactorRiesgo f on f.idfactorriesgo=ft.idFactorriesgo            " & _
                            "WHERE ft.idtipoAuditoria=@idTipoAuditoria AND ft.idEmpresa = @idEmpresa     AND ft.AnnoFiscal= @AnnoFiscal"

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoTipoAuditoria


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
                                         New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgoTipoAuditoria.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    ''' Permite consultar todos los factores de riesgo generales existentes para una empresa que sea auditora, puede ser utilizada para las dos partes auditora o interna
    ''' </summary>
    ''' <param name="idempresa"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoPorEmpresa(ByVal idEmpresa As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresa
        ' Returns only the six listed catalog columns for one company, with no sector, audit type
        ' or year filter.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo " & _
                            "WHERE idEmpresa = @idEmpresa "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaClaseElegibles(idTipoAuditoria As Integer, annoFiscal As Integer, idEmpresa As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaClaseElegibles
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Lists the factors in the audit type's catalog that are not yet assigned for this company
        ' and year. The idTipoAuditoria test sits in the ON clause, so the INNER JOIN keeps only
        ' that audit type's catalog rows. For example, a catalog of factors 1, 2 and 3 with factor
        ' 2 already assigned returns 1 and 3.
        Dim sql As String = "  SELECT FactorRiesgoTipoAuditoriaClase.idFactorRiesgo, idEmpresa,  descripcionFactor, detalleFactor,   ponderacionFactor, unicaRespuesta  " & _
                            " FROM FactorRiesgo " & _
                            " INNER JOIN FactorRiesgoTipoAuditoriaClase  " & _
                            " ON FactorRiesgo.idFactorRiesgo=FactorRiesgoTipoAuditoriaClase.idFactorRiesgo " & _
                            " AND idTipoAuditoria = @idTipoAuditoria " & _
                            " WHERE FactorRiesgoTipoAuditoriaClase.idFactorRiesgo not in (   " & _
                            "SELECT idFactorRiesgo " & _
                            " FROM FactorRiesgoTipoAuditoria " & _
                            " WHERE idTipoAuditoria = @idTipoAuditoria " & _
                            " AND annoFiscal= @annoFiscal AND idEmpresa=@idEmpresa) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo

        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
                                          New CmdParameter("@annofiscal", annoFiscal),
                                         New CmdParameter("@idEmpresa", idEmpresa)
                                         }
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data

    End Function
    ''' <summary>
    ''' Catalog membership only: no company or year is applied, so every factor listed for the audit
    ''' type is returned.
    ''' </summary>
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaClase(idTipoAuditoria As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaClase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo where idFactorRiesgo in ( " & _
                            "select idFactorRiesgo from FactorRiesgoTipoAuditoriaClase " & _
                            "Where idTipoAuditoria = @idTipoAuditoria) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idTipoAuditoria", idTipoAuditoria)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    ''' Sector counterpart of ConsultarFactoresRiesgoPorTipoAuditoriaClase; returns every factor
    ''' listed for the sector in FactorRiesgoSectorClase, with no company or year filter.
    ''' </summary>
    Public Function ConsultarFactoresRiesgoPorSectorClase(idSector As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorSectorClase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo where idFactorRiesgo in ( " & _
                            "select idFactorRiesgo from FactorRiesgoSectorClase " & _
                            "Where idSector = @idSector) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    Public Function ConsultarFactoresRiesgoPorSectorClaseElegibles(idempresa As Integer, idsector As Integer, annoFiscal As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorSectorClaseElegibles
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The RIGHT JOIN keeps every catalog row of the sector, even one whose factor is missing
        ' from FactorRiesgo, in which case its description columns come back null; the id is read
        ' from factorRiesgoSectorClase so it is never null. Factors already chosen for the company
        ' and year are subtracted, so with a catalog of 4, 5 and 6 and factor 5 chosen, the result
        ' holds 4 and 6.
        Dim sql As String = "SELECT factorRiesgoSectorClase.idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo" & _
        " RIGHT JOIN factorRiesgoSectorClase on FactorRiesgo.idFactorRiesgo=factorRiesgoSectorClase.idFactorRiesgo " & _
         " where factorRiesgoSectorClase.idFactorRiesgo not in ( " &
         "SELECT f.idFactorRiesgo FROM FactorRiesgoSector  ft   " & _
                            "INNER JOIN FactorRiesgo f on f.idfactorriesgo=ft.idFactorriesgo " & _
                            "WHERE ft.idSector=@idSector AND ft.idEmpresa = @idEmpresa  AND annofiscal= @annoFiscal " & _
          "  ) " & _
         "and factorRiesgoSectorClase.idSector=@idSector "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idsector", idsector), New CmdParameter("@idEmpresa", idempresa), New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    ''' Runs on the caller's db, so it can be grouped with GuardarFactorRiesgo,
    ''' GuardarPonderacionFactor and the db-taking deletes on the same connection.
    ''' </summary>
    Public Function InsertarFactorRiesgoTipoAuditoria(fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, db As IDataBase) As Integer Implements IaudDaoFactorRiesgo.InsertarFactorRiesgoTipoAuditoria
        Dim sql As String

        sql = "INSERT INTO FactorRiesgoTipoAuditoria (idFactorRiesgo, idTipoAuditoria,  idEmpresa,AnnoFiscal,ponderacionFactor) " & _
                    "VALUES(" & _
                    "@idFactorRiesgo, @idTipoAuditoria,@idEmpresa,@AnnoFiscal,@ponderacionFactor" & _
                    "); "

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo), _
                                         New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa), _
                                         New CmdParameter("@AnnoFiscal", fila.AnnoFiscal), _
                                         New CmdParameter("@ponderacionFactor", fila.ponderacionFactor)
        }

        Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
    End Function


    ''' <summary>
    ''' Deletes a single assignment identified by the row's audit type, factor, company and year;
    ''' the answer rows and impact rows tied to the same key are removed by the next two methods,
    ''' which take the same row and db.
    ''' </summary>
    Public Sub EliminarFactorRiesgoTipoAuditoria(fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, db As IDataBase) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgoTipoAuditoria
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoTipoAuditoria " & _
                "WHERE " & _
                      "idTipoAuditoria = @idTipoAuditoria and " & _
                      "      idFactorRiesgo = @idFactorRiesgo and " & _
                      "      idEmpresa = @idEmpresa  And    annoFiscal= @annoFiscal"


        Dim params = New CmdParameter() {
                                         New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa), _
                                         New CmdParameter("@annoFiscal", fila.AnnoFiscal)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub
    ''' <summary>
    ''' Answer rows are matched on their idFactorriesgoProceso column, which is compared with the
    ''' row's idFactorRiesgo, together with audit type, company and year.
    ''' </summary>
    Public Sub EliminarrespuestasFactorRiesgoporAnnoEmpresa(fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, db As IDataBase) Implements IaudDaoFactorRiesgo.EliminarrespuestasFactorRiesgoporAnnoEmpresa
        Dim sql As String

        sql = "DELETE " & _
                "FROM RespuestaFactorRiesgoTrabajoAud " & _
                "WHERE " & _
                      "idTipoAuditoria = @idTipoAuditoria and " & _
                      "      idFactorriesgoProceso = @idFactorRiesgo and " & _
                      "      idEmpresa = @idEmpresa  And    annoFiscal= @annoFiscal"


        Dim params = New CmdParameter() {
                                         New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa), _
                                         New CmdParameter("@annoFiscal", fila.AnnoFiscal)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Removes the FactorRiesgoCategoriaInternas rows with the same audit type, factor, company and
    ''' year as the assignment row.
    ''' </summary>
    Public Sub EliminarImpactoFactorRiesgo(fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, db As IDataBase) Implements IaudDaoFactorRiesgo.EliminarImpactoFactorRiesgo
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoCategoriaInternas " & _
                "WHERE " & _
                      "idTipoAuditoria = @idTipoAuditoria and " & _
                      "      idFactorRiesgo = @idFactorRiesgo and " & _
                      "      idEmpresa = @idEmpresa  And    annoFiscal= @annoFiscal"
        Dim params = New CmdParameter() {
                                         New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria),
                                         New CmdParameter("@idFactorRiesgo", fila.idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", fila.idEmpresa), _
                                         New CmdParameter("@annoFiscal", fila.AnnoFiscal)
         }

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub
    ''' <summary>
    ''' Deletes every assignment of the audit type for the company and year in one statement; for
    ''' example, six assigned factors give six deleted rows. It fetches its own db, so it does not
    ''' run on the connection a caller passes to the other delete methods.
    ''' </summary>
    Public Sub EliminarFactorRiesgoporEmpresayTipoAuditoria(idEmpresa As Integer, ByVal idTipoAuditoria As Integer, annoFiscal As Integer) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgoporEmpresayTipoAuditoria
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgoTipoAuditoria " & _
                "WHERE " & _
                      "idTipoAuditoria = @idTipoAuditoria and " & _
                      "      idEmpresa = @idEmpresa  And    annoFiscal= @annoFiscal "


        Dim params = New CmdParameter() {New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
                                         New CmdParameter("@idEmpresa", idEmpresa),
        New CmdParameter("@annoFiscal", annoFiscal)}

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Runs the same join as ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion but merges into
    ''' TblFactorRiesgoProceso of DsFactorRiesgoProcesoAuditado, so the rows arrive in that
    ''' dataset's shape.
    ''' </summary>
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT f.descripcionFactor, ft.ponderacionFactor,ft.* FROM FactorRiesgoTipoAuditoria  ft INNER JOIN FactorRiesgo f ON f.idfactorriesgo=ft.idFactorriesgo WHERE ft.idtipoAuditoria=@idTipoAuditoria AND ft.idEmpresa = @idEmpresa  and annoFiscal= @annoFiscal  "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoProcesoAuditado
        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {
            New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@annoFiscal", annoFiscal)
        }
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)
        data.TblFactorRiesgoProceso.Merge(dsTemp.Tables(0))
        Return data

    End Function


    ''' <summary>
    ''' Consulta los factores de riesgo de una empresa que cuentan con respuestas, recibe por parametro el id del tipo de la auditoria, el identificador de la empresa y el annofiscal
    ''' </summary>
    ''' <param name="idTipoAuditoria"></param>
    ''' <param name="idEmpresa"></param>
    ''' <param name="annoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion
        ' The WHERE tests on ft turn the first LEFT JOIN into a filter, so only factors assigned
        ' to the audit type, company and year remain. The answer join stays LEFT, so an assigned
        ' factor with no answers still gives one row with null answer columns. A factor with three
        ' answers gives three rows, and DISTINCT removes exact duplicates.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT DISTINCT f.* , ft.idTipoAuditoria , rf.idRespuestaFactor,rf.descripcionRespuesta,rf.pesoRespuesta " & _
            " FROM FactorRiesgo f LEFT JOIN FactorRiesgoTipoAuditoria ft ON ft.idFactorRiesgo=f.idFactorRiesgo" & _
            " LEFT JOIN RespuestaFactor rf  ON f.idFactorRiesgo = rf.idFactorRiesgo WHERE ft.idtipoAuditoria=@idTipoAuditoria AND ft.idEmpresa = @idEmpresa  and annoFiscal= @annoFiscal  "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@idTipoAuditoria", idTipoAuditoria), New CmdParameter("@annofiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    '''  Permite traer todos los factores generales existentes para una empresa que sea auditora, puede tambien traer los tipo totales 
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactoresRiesgoPorEmpresaInterna(ByVal idEmpresa As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresaInterna
        ' With no WHERE, every FactorRiesgo row is returned, followed by three fixed rows with ids
        ' -1, -2 and -3 labelled 'Totales', 'Ponderacion de clase de riesgos' and 'Ranking clases
        ' de riesgo', weight 0. UNION ALL keeps all three even if identical rows exist. Being
        ' negative, these ids would be treated as new factors by GuardarFactorRiesgo.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta FROM FactorRiesgo " & _
        " UNION ALL SELECT -1, 1, 'Totales', 'x',0,'true'" & _
        " UNION ALL SELECT -2, -2, 'Ponderacion de clase de riesgos', 'x' ,0,'true'" & _
        " UNION ALL SELECT -3, -3, 'Ranking clases de riesgo', 'x',0,'true' "
        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function


    ''' <summary>
    ''' Filters on idFactorRiesgo alone and returns all columns; an unknown id yields an empty
    ''' table.
    ''' </summary>
    Public Function BuscarFactorRiesgoPorIdentificador(ByVal idFactorRiesgo As Integer, idEmpresa As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.BuscarFactorRiesgoPorIdentificador
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT * FROM FactorRiesgo " & _
                      "WHERE   " & _
                              "idFactorRiesgo = @idFactorRiesgo"
        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@idFactorRiesgo", idFactorRiesgo)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    '''  Busca un un factor de riesgo por la descripcion, recibe el identificador de la empresa auditora y la descripcion
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <param name="descripcionFactor"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BuscarFactorRiesgoPorDescripcion(ByVal idEmpresa As Integer, descripcionFactor As String) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.BuscarFactorRiesgoPorDescripcion
        ' The description is wrapped in % for a substring match, so "caja" becomes "%caja%" and
        ' matches "Flujo de caja"; %, _ and [ typed by the user also act as LIKE wildcards.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT * FROM FactorRiesgo " & _
                                          "WHERE   " & _
                                                  "idEmpresa = @idEmpresa AND descripcionFactor like @descripcionFactor"
        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo
        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@descripcionFactor", "%" & descripcionFactor & "%")
        }

        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function


    ''' <summary>
    ''' Elimina un factor de riesgo de la empresa 
    ''' </summary>
    ''' <param name="idFactorRiesgo"></param>
    ''' <remarks></remarks>
    Public Sub EliminarFactorRiesgo(idFactorRiesgo As Integer) Implements IaudDaoFactorRiesgo.EliminarFactorRiesgo
        ' Deletes only the FactorRiesgo row; its answers and sector, audit type and catalog links
        ' are removed by the other Eliminar methods, which a caller runs first when such rows
        ' still point at the factor.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "DELETE " & _
                "FROM FactorRiesgo " & _
                "WHERE idFactorRiesgo = @idFactorRiesgo"

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", idFactorRiesgo)}

        db.ExecuteCommand(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' The weighting row (FactorRiesgoSector) of one factor in the sector, fiscal year and
    ''' auditing company; callers read "ponderacion" from its first row.
    ''' </summary>
    Public Function ConsultarFactorRiesgoSectorPorIdySector(ByVal idFactorRiesgo As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet Implements IaudDaoFactorRiesgo.ConsultarFactorRiesgoSectorPorIdySector
        ' Unlike the other queries, this one closes db in a Finally, so the connection is closed
        ' whether ExecuteQuery succeeds or throws, and an untyped DataSet is returned as filled.
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT idFactorRiesgo, idSector, annoFiscal, idEmpresa, ponderacion FROM FactorRiesgoSector " & _
                                        "WHERE idFactorRiesgo = @idFactorRiesgo And idSector = @idSector and annoFiscal = @annoFiscal and idEmpresa = @idEmpresa"
        Dim dsTemp As New DataSet
        ' New CmdParameter(3) {} creates four slots, indices 0 to 3, one per parameter set below.
        Dim params = New CmdParameter(3) {}
        params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        params(1) = New CmdParameter("@idSector", idSector)
        params(2) = New CmdParameter("@annoFiscal", annoFiscal)
        params(3) = New CmdParameter("@idEmpresa", idEmpresa)
        Try
            db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)
        Finally
            db.Close()
        End Try
        Return dsTemp
    End Function

    ''' <summary>
    ''' Permite consultar los factores de riesgo asociados a un sector o presupuesto,
    ''' </summary>
    ''' <param name="idFactorRiesgo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarFactorRiesgoSectorPorId(ByVal idFactorRiesgo As Integer, idsector As Integer, annoFiscal As Integer, idEmpresa As Integer) As DsFactorRiesgoSector Implements IaudDaoFactorRiesgo.ConsultarFactorRiesgoSectorPorId
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT * FROM FactorRiesgoSector " & _
                                        "WHERE idFactorRiesgo = isnull(@idFactorRiesgo,idFactorRiesgo)" & _
                                        " And idSector=@idSector and annoFiscal=@annoFiscal and idEmpresa=@idempresaAuditora "
        ' create a data set and fill from database
        Dim data As New DsFactorRiesgoSector


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter(3) {}
        ' An id of 0 becomes DBNull, and isnull(@idFactorRiesgo, idFactorRiesgo) then matches
        ' every factor. For example, 0 with sector 4 returns all of sector 4's links for the year
        ' and company, while 12 returns only factor 12's link.
        If idFactorRiesgo = 0 Then
            params(0) = New CmdParameter("@idFactorRiesgo", System.DBNull.Value)
        Else
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        End If

        params(1) = New CmdParameter("@idSector", idsector)
        params(2) = New CmdParameter("@annoFiscal", annoFiscal)
        params(3) = New CmdParameter("@idempresaAuditora", idEmpresa)

        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgoSector.Merge(dsTemp.Tables(0))
        Return data
    End Function
    ''' <summary>
    ''' Looks a factor up by id only, returning all catalog columns; an unknown id gives an empty
    ''' table.
    ''' </summary>
    Public Function ConsultarFactorRiesgoPorId(ByVal idFactorRiesgo As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactorRiesgoPorId
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sql As String = "SELECT * FROM FactorRiesgo " & _
                                        "WHERE idFactorRiesgo = @idFactorRiesgo"
        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", idFactorRiesgo)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    Public Function ConsultarFactorPorDescripcionAndEmpresaValidarNombre(ByVal idEmpresa As Integer, descripcionFactor As String) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactorPorDescripcionAndEmpresaValidarNombre
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Uses equality rather than LIKE, so "Liquidez" does not match "Riesgo de Liquidez" as
        ' BuscarFactorRiesgoPorDescripcion would; a non-empty result means the name is already
        ' taken within that company.
        Dim sql As String = "SELECT * FROM FactorRiesgo " & _
                                          "WHERE " & _
                                                  " idEmpresa = @idEmpresa AND descripcionFactor = @descripcionFactor"

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo
        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", idEmpresa), New CmdParameter("@descripcionFactor", descripcionFactor)}

        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    ''' <summary>
    ''' Metodo que se activa al guardar un factor de riesgo General,se decide si se inserta o no utilizando el identificador
    ''' </summary>
    ''' <param name="factorRiesgo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GuardarFactorRiesgo(ByVal factorRiesgo As DsFactorRiesgo, db As IDataBase) As Integer Implements IaudDaoFactorRiesgo.GuardarFactorRiesgo

        ' Only the first row is considered, and an empty table throws on TblFactorRiesgo(0). A
        ' null id or an id of 0 or less is inserted, and a positive id is updated: id 15 goes to
        ' ActualizarFactor, while a null id, 0 or -1 go to InsertarFactor.
        If Not factorRiesgo.TblFactorRiesgo(0).IsidFactorRiesgoNull Then
            If factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo > 0 Then
                Return ActualizarFactor(factorRiesgo, db)
            Else
                Return InsertarFactor(factorRiesgo, db)
            End If
        Else
            Return InsertarFactor(factorRiesgo, db)
        End If
    End Function

    ''' <summary>
    '''  Inserta un factor de riesgo general
    ''' </summary>
    ''' <param name="factorRiesgo"></param>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InsertarFactor(ByVal factorRiesgo As DsFactorRiesgo, db As IDataBase) As Integer
        Dim sql As String

        ' SCOPE_IDENTITY() returns the identity created by this INSERT in the same scope, and
        ' ExecuteScalar reads it as the first column of the first row, since the INSERT itself
        ' returns no result set.
        sql = "INSERT INTO FactorRiesgo (" &
                     "	idEmpresa," &
                     "	descripcionFactor," &
                     "	detalleFactor," &
                     "	ponderacionFactor, unicaRespuesta" &
                    ") " & _
                    "VALUES(" &
                    "@idEmpresa," &
                    "	@descripcionFactor," &
                    "	@detalleFactor," &
                    "	@ponderacionFactor," &
                    "	@unicaRespuesta" &
                    "); SELECT SCOPE_IDENTITY();"

        Dim params = New CmdParameter() {New CmdParameter("@idEmpresa", factorRiesgo.TblFactorRiesgo(0).idEmpresa), _
                                         New CmdParameter("@descripcionFactor", factorRiesgo.TblFactorRiesgo(0).descripcionFactor), _
                                         New CmdParameter("@detalleFactor", factorRiesgo.TblFactorRiesgo(0).detalleFactor), _
                                         New CmdParameter("@ponderacionFactor", factorRiesgo.TblFactorRiesgo(0).ponderacionFactor), _
                                         New CmdParameter("@unicaRespuesta", factorRiesgo.TblFactorRiesgo(0).unicaRespuesta)
        }

        ' CInt converts the numeric identity to Integer. Writing it back into row 0 makes a later
        ' GuardarFactorRiesgo call with the same dataset take the update branch instead of
        ' inserting a duplicate.
        Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
        factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo = id
        Return id
    End Function

    ''' <summary>
    ''' Actualiza un factor de riesgo General
    ''' </summary>
    ''' <param name="factorRiesgo"></param>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ActualizarFactor(ByVal factorRiesgo As DsFactorRiesgo, db As IDataBase) As Integer
        ' All five columns, idEmpresa included, are overwritten from row 0, so every value must be
        ' filled in the row; the row's id is returned whether or not a FactorRiesgo row matched.
        Dim sql As String = "UPDATE FactorRiesgo SET " & _
                                         "idEmpresa = @idEmpresa, " & _
                                         "descripcionFactor = @descripcionFactor, " & _
                                         "detalleFactor = @detalleFactor, " & _
                                         "ponderacionFactor = @ponderacionFactor, " & _
                                         "unicaRespuesta = @unicaRespuesta " & _
                                     "WHERE idFactorRiesgo = @idFactorRiesgo"

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo),
                                         New CmdParameter("@idEmpresa", factorRiesgo.TblFactorRiesgo(0).idEmpresa),
                                         New CmdParameter("@descripcionFactor", factorRiesgo.TblFactorRiesgo(0).descripcionFactor),
                                         New CmdParameter("@detalleFactor", factorRiesgo.TblFactorRiesgo(0).detalleFactor),
                                         New CmdParameter("@ponderacionFactor", factorRiesgo.TblFactorRiesgo(0).ponderacionFactor),
                                         New CmdParameter("@unicaRespuesta", factorRiesgo.TblFactorRiesgo(0).unicaRespuesta)
            }

        db.ExecuteCommand(sql, CommandType.Text, params)
        Return factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo
    End Function


    ''' <summary>
    ''' Declared Private but implementing the interface member, so it is reachable only through an
    ''' IaudDaoFactorRiesgo reference; it adds one catalog row linking the factor to the audit type.
    ''' </summary>
    Private Function InsertarFactorTipoAuditoriaClase(ByVal idfactorRiesgo As Integer, idTipoAuditoria As Integer) As Object Implements IaudDaoFactorRiesgo.InsertarFactorTipoAuditoriaClase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "INSERT INTO FactorRiesgoTipoAuditoriaClase (	" & _
                     "idFactorRiesgo,IdTipoAuditoria" & _
                    ") " & _
                    "VALUES(" & _
                    "@idFactorRiesgo,	@idTipoAuditoria); "

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", idfactorRiesgo), _
                                         New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        }

        Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
        Return id
    End Function

    ''' <summary>
    ''' Sector counterpart of InsertarFactorTipoAuditoriaClase, also reachable only through the
    ''' interface; it adds one FactorRiesgoSectorClase row, which makes the factor eligible for the
    ''' sector.
    ''' </summary>
    Private Function InsertarFactorSectorClase(ByVal idfactorRiesgo As Integer, idsector As Integer) As Object Implements IaudDaoFactorRiesgo.InsertarFactorSectorClase
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String

        sql = "INSERT INTO FactorRiesgoSectorClase (	" & _
                     "idFactorRiesgo,Idsector" & _
                    ") " & _
                    "VALUES(" & _
                    "@idFactorRiesgo,	@idSector); "

        Dim params = New CmdParameter() {New CmdParameter("@idFactorRiesgo", idfactorRiesgo), _
                                         New CmdParameter("@idSector", idsector)
        }

        Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
        Return id
    End Function

    Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(ByVal idSector As Integer, annoFiscal As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Starts from the sector links of the given year for every company, keeps factors that are
        ' also in the sector's catalog, and adds each factor's answers. The test on
        ' f.idFactorRiesgo removes links without a catalog factor. tiporta is 'Unica' only when
        ' unicaRespuesta equals 1, and 'Multiple' otherwise, NULL included. DISTINCT collapses the
        ' identical rows produced when several companies link the same factor.
        Dim sql As String = "SELECT DISTINCT f.*,  " & _
                            "CASE f.unicaRespuesta WHEN 1 then  'Unica' " & _
                             " ELSE  'Multiple' " & _
                            " end as tiporta, " & _
                            " rf.idRespuestaFactor,rf.descripcionRespuesta,rf.pesoRespuesta " & _
                            " FROM factorRiesgoSector fr  " & _
                            "LEFT join  FactorRiesgo f  " & _
                            "on fr.idFactorRiesgo=f.idFactorRiesgo  " & _
                            " LEFT JOIN RespuestaFactor rf " & _
                            "on f.idFactorRiesgo = rf.idFactorRiesgo " & _
                            " WHERE idSector=@idSector  and annoFiscal=@annoFiscal and " & _
                            " f.idFactorRiesgo in ( " & _
                             " select idFactorRiesgo from factorRiesgoSectorClase " & _
                            " where idSector = @idSector ) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector), New CmdParameter("@annoFiscal", annoFiscal)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function

    Public Function ConsultarFactoresRiesgoQueTienenRespestaPorSector(ByVal idSector As Integer) As DsFactorRiesgo Implements IaudDaoFactorRiesgo.ConsultarFactoresRiesgoQueTienenRespestaPorSector
        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Catalog-only version of the previous query, with no year or company: every factor in the
        ' sector's FactorRiesgoSectorClase list appears, and one without answers gives a single
        ' row with null answer columns. tiporta is derived the same way.
        Dim sql As String = "SELECT DISTINCT f.*,  " & _
                            "CASE f.unicaRespuesta WHEN 1 then  'Unica' " & _
                             " ELSE  'Multiple' " & _
                            " end as tiporta, " & _
                            " rf.idRespuestaFactor,rf.descripcionRespuesta,rf.pesoRespuesta " & _
                            " FROM FactorRiesgo f " & _
                            " LEFT JOIN RespuestaFactor rf " & _
                            "on f.idFactorRiesgo = rf.idFactorRiesgo " & _
                            " WHERE  " & _
                            " f.idFactorRiesgo in ( " & _
                             " select idFactorRiesgo from factorRiesgoSectorClase " & _
                            " where idSector = @idSector ) "

        ' create a data set and fill from database
        Dim data As New DsFactorRiesgo


        Dim dsTemp As New DataSet
        Dim params = New CmdParameter() {New CmdParameter("@idSector", idSector)}
        db.ExecuteQuery(dsTemp, sql, CommandType.Text, params)

        ' get sub set data table and merge
        data.TblFactorRiesgo.Merge(dsTemp.Tables(0))
        Return data
    End Function
End Class
End Namespace
