' Reads and writes the EstudioAmenazaControl relation. Each row of it ties a study threat
' (idEstudioAmenaza) to a threat-control pair (idAmenazaControl) and holds selection, cost,
' contribution and reduction values. Each query builds parameterized SQL, runs it through
' IDataBase.ExecuteQuery into a plain DataSet, and merges the first table into a new typed
' dataset, mostly DsEstudioAmenazaControl. Writes go through ExecuteCommand or ExecuteScalar.
' Methods that take an IDataBase argument run on the caller's instance, so several calls can share
' it; the others obtain their own from LocalizadorAccesoDatos. The seleccion flag set by
' ActualizarSeleccionDeControlesPorAmenaza decides which rows most later queries see.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsEstudioAmenazaControl
Imports Com.Alvozo.LogicaNegocio.DsGuiaAutoaseguramientoControl
Imports Com.Alvozo.LogicaNegocio.DsReporteIdentControlesPorAmenaza

Namespace SistemaGestionRiesgos
Partial Public Class DaoEstudioAmenazaControl
    Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl

    ''' <summary>
    ''' Inserts one relation row and returns its new key. The INSERT and SELECT SCOPE_IDENTITY() run
    ''' as one batch, so the identity read is the one produced by this insert in this scope. Only
    ''' idEstudioAmenaza and idAmenazaControl are written; seleccion, costs and factors take their
    ''' column defaults or NULL.
    ''' </summary>
    Public Function GuardarRelacionEstudioAmenazaControl(ByVal filaEstudioAmenazaControl As TblEstudioAmenazaControlRow, ByVal db As IDataBase) As Integer Implements IDaoEstudioAmenazaControl.GuardarRelacionEstudioAmenazaControl
        Dim sql As String = "INSERT INTO EstudioAmenazaControl ( " & _
                            "idEstudioAmenaza, " & _
                            "idAmenazaControl)  " & _
                            "VALUES ( " & _
                            "@idEstudioAmenaza, " & _
                            "@idAmenazaControl) " & _
                            "SELECT SCOPE_IDENTITY(); "
        Dim parameters(1) As CmdParameter
        ' Parameter names must match the placeholders in the SQL text; the values travel as
        ' parameters rather than being concatenated into the statement.
        parameters(0) = New CmdParameter("@idEstudioAmenaza", filaEstudioAmenazaControl.idEstudioAmenaza)
        parameters(1) = New CmdParameter("@idAmenazaControl", filaEstudioAmenazaControl.idAmenazaControl)
        ' SCOPE_IDENTITY() returns a numeric value, which CInt narrows to the integer key.
        Dim idRelacion As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, parameters))
        ' Writes the key back onto the caller's row, so later updates keyed on
        ' idEstudioAmenazaControl, such as GuardarCostosControl or
        ' ActualizarSeleccionDeControlesPorAmenaza, can reuse the same row object.
        filaEstudioAmenazaControl.idEstudioAmenazaControl = idRelacion
        Return idRelacion
    End Function

    ''' <summary>
    ''' Lists the controls linked to one study threat with their class text, type text and class
    ''' value, ordered by idControl. The comma joins act as inner joins, so a control lacking a
    ''' type, a class or their DescripcionModificada rows is left out. This method obtains its own
    ''' IDataBase instead of using one from the caller.
    ''' </summary>
    Public Function ConsultarEstudioAmenazaControlPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT c.idControl, c.descripcionControl,eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, eac.idAmenazaControl, dmcc.texto as claseControl, dmtc.texto as tipoControl, c.idTipo, cc.valorClase " & _
                            "FROM Control c, AmenazaControl ac, EstudioAmenazaControl eac, DescripcionModificada dmcc, DescripcionModificada dmtc, TipoControl tc, ClaseControl cc " & _
                            "WHERE(eac.idEstudioAmenaza = @idEstudioAmenaza) " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl = c.idControl  " & _
                            "AND c.idTipo = tc.idTipo  " & _
                            "AND tc.idDescripcion = dmtc.idDescripcion " & _
                            "AND c.idClase = cc.idClase " & _
                            "AND cc.idDescripcion = dmcc.idDescripcion " & _
                            "ORDER BY c.idControl"
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        ' ExecuteQuery fills the plain DataSet; only its first table is read afterwards.
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        ' Merge copies the rows into the typed table. Under the default schema action, a returned
        ' column the typed table does not define is added to it rather than dropped.
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Deletes a single relation row by its key. An id that matches nothing deletes no rows.
    ''' </summary>
    Public Sub EliminarRelacionEstudioAmenazaControl(ByVal idEstudioAmenazaControl As Integer, ByVal db As IDataBase) Implements IDaoEstudioAmenazaControl.EliminarRelacionEstudioAmenazaControl
        Dim sql As String = "DELETE FROM EstudioAmenazaControl " & _
                            "WHERE idEstudioAmenazaControl = @idEstudioAmenazaControl "

        Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
        parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudioAmenazaControl", idEstudioAmenazaControl)
        ' Runs on the caller's IDataBase, so the delete can be grouped with other writes the
        ' caller makes on that same instance.
        db.ExecuteCommand(sql, CommandType.Text, parameters)
    End Sub

    ''' <summary>
    ''' Reads relation rows by idEstudioControl straight from EstudioAmenazaControl, with no joins,
    ''' on the caller's IDataBase.
    ''' </summary>
    Function ConsultarEstudioAmenazaControlPorIdEstudioControl(ByVal idEstudioControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarEstudioAmenazaControlPorIdEstudioControl
        Dim sql As String = "SELECT  idEstudioAmenazaControl, idEstudioAmenaza, idEstudioControl  " & _
                            "FROM EstudioAmenazaControl  " & _
                            "WHERE idEstudioControl = @idEstudioControl "
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioControl", idEstudioControl)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Returns every control of the company, whether or not it is linked to the given study threat,
    ''' together with its class and type texts. The nested LEFT JOIN first pairs each AmenazaControl
    ''' with the EstudioAmenazaControl rows of this study threat. The outer ON then keeps a pair
    ''' only when both the control and the relation's idAmenazaControl match. When no pair
    ''' qualifies, the control still appears once, with every relation column NULL.
    ''' </summary>
    Public Function ConsultarControlesDeEmpresaAndEstudioAmenaza(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarControlesDeEmpresaAndEstudioAmenaza
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' ISNULL turns missing relation columns into 0, so an unlinked control carries
        ' idEstudioAmenazaControl = 0, which callers can test instead of DBNull. The DESC ordering
        ' on the raw column puts linked rows first, because SQL Server sorts NULL lowest. Example:
        ' control 5 linked through relation 42 and unlinked control 7 come back as (5, 42) then
        ' (7, 0).
        Dim sql As String = "SELECT c.idControl, c.descripcionControl, ISNULL (eac.idEstudioAmenazaControl, 0) AS idEstudioAmenazaControl, ISNULL (eac.idEstudioAmenaza,0) AS idEstudioAmenaza, ISNULL( eac.idAmenazaControl,0) AS idAmenazaControl, Clase.texto AS ClaseControl, Tipo.texto AS TipoControl, c.detalleControl " & _
                            "FROM Control c " & _
                            "LEFT OUTER JOIN AmenazaControl ac " & _
                            "LEFT OUTER JOIN EstudioAmenazaControl eac ON eac.idEstudioAmenaza = @idEstudioAmenaza ON  ac.idControl = c.idControl AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "LEFT JOIN TipoControl ON TipoControl.idTipo = c.idTipo " & _
                            "LEFT JOIN DescripcionModificada AS Tipo ON Tipo.idDescripcion = TipoControl.idDescripcion " & _
                            "LEFT JOIN ClaseControl ON ClaseControl.idClase = c.idClase " & _
                            "LEFT JOIN DescripcionModificada AS Clase ON Clase.idDescripcion = ClaseControl.idDescripcion " & _
                            "WHERE c.idEmpresa = @idEmpresa " & _
                            "ORDER BY eac.idEstudioAmenazaControl DESC"
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function


    ''' <summary>
    ''' Filters only on idEstudioAmenaza and returns the three relation keys without any join. Rows
    ''' therefore appear even when the linked control has no type or class data.
    ''' </summary>
    Public Function ConsultarEstudioAmenazaControlPorIdEstudioAmenazaAndIdAmenazaControlconDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarEstudioAmenazaControlPorIdEstudioAmenazaAndIdAmenazaControlconDb
        Dim sql As String = "SELECT  idEstudioAmenazaControl, idEstudioAmenaza, idAmenazaControl  " & _
                            "FROM EstudioAmenazaControl  " & _
                            "WHERE idEstudioAmenaza = @idEstudioAmenaza "
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function


    ''' <summary>
    ''' Uses the same filter as ConsultarEstudioAmenazaControlPorIdEstudioAmenaza but joins only
    ''' Control and AmenazaControl, so controls without type or class rows are still returned. There
    ''' is no ORDER BY, so row order is whatever the server produces.
    ''' </summary>
    Function ConsultarEstudioAmenazaControlPorIdEstudioAmenazaConDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarEstudioAmenazaControlPorIdEstudioAmenazaConDb
        Dim sql As String = " SELECT c.idControl, c.descripcionControl,eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, eac.idAmenazaControl " & _
                            "FROM Control c, AmenazaControl ac, EstudioAmenazaControl eac " & _
                            "WHERE eac.idEstudioAmenaza = @idEstudioAmenaza " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl = c.idControl"
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Loads one relation by its key, together with the control's texts and every stored cost and
    ''' factor. The ISNULL defaults turn unset numeric columns into 0, so reading them through the
    ''' typed row properties does not hit DBNull. The result is empty if the key is unknown or the
    ''' control lacks its type, class or description rows.
    ''' </summary>
    Function ConsultarEstudioAmenazaControlConIdEstudioAmenazaControlConDb(ByVal idEstudioAmenazaControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarEstudioAmenazaControlConIdEstudioAmenazaControlConDb
        Dim sql As String = "SELECT c.idControl, c.descripcionControl,c.detalleControl, dmcc.texto AS claseControl, dmtc.texto AS tipoControl, eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, eac.idAmenazaControl, ISNULL(eac.seleccion,0) AS seleccion,  " & _
                            "ISNULL(eac.costoAdquisicion, 0) as costoAdquisicion, ISNULL(eac.costoOperacional, 0) as costoOperacional, ISNULL(eac.costoInstalacion, 0) as costoInstalacion, ISNULL(eac.costoMantenimiento, 0) as costoMantenimiento, ISNULL(eac.aporteControl, 0) as aporteControl, ISNULL(eac.costoTotControl, 0) as costoTotControl, ISNULL(eac.factorRedControl, 0) as factorRedControl " & _
                            "FROM Control c, AmenazaControl ac,EstudioAmenazaControl eac, DescripcionModificada dmcc, DescripcionModificada dmtc, ClaseControl cc, TipoControl tc " & _
                            "WHERE eac.idEstudioAmenazaControl = @idEstudioAmenazaControl " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl= c.idControl " & _
                            "AND c.idTipo = tc.idTipo " & _
                            "AND tc.idDescripcion = dmtc.idDescripcion " & _
                            "AND c.idClase = cc.idClase " & _
                            "AND cc.idDescripcion = dmcc.idDescripcion"

        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenazaControl", idEstudioAmenazaControl)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Finds every relation of one control across all threats of a study, reaching idEstudio by
    ''' joining through EstudioAmenaza. No threat is excluded, so the relation for the threat
    ''' currently being edited is returned along with the others.
    ''' </summary>
    Public Function ConsultarOtrasRelacionesDelControlConOtrasAmenazas(ByVal idEstudio As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarOtrasRelacionesDelControlConOtrasAmenazas
        Dim sql As String = "SELECT c.idControl, c.descripcionControl,eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, eac.idAmenazaControl,ac.idAmenazaControl, " & _
                            " eac.idEstudioAmenaza, ea.idEstudioAmenaza, ea.idEstudio " & _
                            "FROM Control c, AmenazaControl ac, EstudioAmenazaControl eac , EstudioAmenaza ea " & _
                            "WHERE c.idControl = @idControl " & _
                            "AND ea.idEstudio= @idEstudio " & _
                            "AND  ea.idEstudioAmenaza= eac.idEstudioAmenaza " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl = c.idControl"

        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idControl", idControl)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Returns only the relations with seleccion = 1 for a study threat, each with its control's
    ''' total cost, which defaults to 0 when unset. Rows whose seleccion is 0 or NULL fail the
    ''' comparison and are excluded.
    ''' </summary>
    Function ConsultarControlesSeleccionadosPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarControlesSeleccionadosPorIdEstudioAmenaza
        Dim sql As String = "SELECT c.idControl, c.descripcionControl, eac.idEstudioAmenazaControl, ISNULL(eac.costoTotControl, 0) as costoTotControl " & _
                            "FROM Control c, EstudioAmenazaControl eac, AmenazaControl ac " & _
                            "WHERE eac.idEstudioAmenaza = @idEstudioAmenaza " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl = c.idControl " & _
                            "AND eac.seleccion = 1 " & _
                            "ORDER BY c.idControl"

        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Updates the five cost columns of a single relation, taken from the first row of the dataset.
    ''' Any further rows are ignored, and an empty table makes the first-row access fail. Returns
    ''' that row's idEstudioAmenazaControl boxed as Object. If no database row has that key, the
    ''' UPDATE changes nothing and the id is still returned.
    ''' </summary>
    Public Function GuardarCostosControl(ByVal costosControl As DsEstudioAmenazaControl, ByVal db As IDataBase) As Object Implements IDaoEstudioAmenazaControl.GuardarCostosControl
        Dim sql As String = "UPDATE EstudioAmenazaControl " & _
                            "SET costoAdquisicion = @costoAdquisicion, costoOperacional = @costoOperacional, " & _
                            "costoInstalacion = @costoInstalacion, costoMantenimiento = @costoMantenimiento, costoTotControl = @costoTotControl " & _
                            "WHERE idEstudioAmenazaControl = @idEstudioAmenazaControl"
        Dim parameters(5) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudioAmenazaControl", costosControl.TblEstudioAmenazaControl(0).idEstudioAmenazaControl)
        parameters(1) = New CmdParameter("@costoAdquisicion", costosControl.TblEstudioAmenazaControl(0).costoAdquisicion)
        parameters(2) = New CmdParameter("@costoOperacional", costosControl.TblEstudioAmenazaControl(0).costoOperacional)
        parameters(3) = New CmdParameter("@costoInstalacion", costosControl.TblEstudioAmenazaControl(0).costoInstalacion)
        parameters(4) = New CmdParameter("@costoMantenimiento", costosControl.TblEstudioAmenazaControl(0).costoMantenimiento)
        ' costoTotControl is stored exactly as received; this method does not sum the four
        ' component costs.
        parameters(5) = New CmdParameter("@costoTotControl", costosControl.TblEstudioAmenazaControl(0).costoTotControl)
        db.ExecuteCommand(sql, CommandType.Text, parameters)
        Return costosControl.TblEstudioAmenazaControl(0).idEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Gathers the inputs for computing control contributions for a study threat. Each row holds a
    ''' selected control with its effectiveness value and text, its current contribution, reduction
    ''' factor and total cost, plus the threat's reduction and total control cost. A row appears
    ''' only if the relation and the study threat both have seleccion = 1 and the control is
    ''' registered in EstudioControl for the same study. A control without an EfectividadControl row
    ''' is dropped.
    ''' </summary>
    Public Function ConsultarControlesParaCalcularAporteControlPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarControlesParaCalcularAporteControlPorIdEstudioAmenaza
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT c.idControl, c.descripcionControl, eac.idEstudioAmenazaControl, ec.valorEfectividad, dm.texto as descripcionEfectividad, ISNULL(eac.aporteControl, 0) as aporteControl, ISNULL(eac.factorRedControl, 0) as factorRedControl, " & _
                            "ISNULL(eac.costoTotControl, 0) as costoTotControl, ISNULL(ea.reduccionAmenaza, 0) as reduccionAmenaza,  " & _
                            "ISNULL(ea.costoTotalControl, 0) as costoTotalControl  " & _
                            "FROM Control c, EstudioAmenazaControl eac, AmenazaControl ac, EfectividadControl ec, EstudioAmenaza ea, descripcionModificada dm, EstudioControl esc " & _
                            "WHERE(eac.idEstudioAmenaza = @idEstudioAmenaza) " & _
                            "AND eac.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl  " & _
                            "AND ac.idControl = c.idControl " & _
                            "AND eac.seleccion = 1 " & _
                            "AND ea.seleccion = 1 " & _
                            "AND c.idEfectividadControl = ec.idEfectividadControl " & _
                            "AND ec.idDescripcion = dm.idDescripcion " & _
                            "AND ea.idEstudio = esc.idEstudio " & _
                            "AND c.idControl = esc.idControl " & _
                            "ORDER BY c.idControl"

        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Sums the effectiveness values of the selected controls of a study threat. SUM without GROUP
    ''' BY always yields exactly one row, and with no selected controls that row holds NULL rather
    ''' than 0. Example: two selected controls with valorEfectividad 3 and 5 give
    ''' sumaEfectividadControles = 8, a column that Merge adds to the typed table.
    ''' </summary>
    Public Function ConsultarSumatoriaDeEfectividadControlPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarSumatoriaDeEfectividadControlPorAmenaza
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT SUM(ec.valorEfectividad) as sumaEfectividadControles " & _
                            "FROM Control c, EstudioAmenazaControl eac, AmenazaControl ac, EfectividadControl ec " & _
                            "WHERE eac.idEstudioAmenaza = @idEstudioAmenaza " & _
                            "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                            "AND ac.idControl = c.idControl " & _
                            "AND eac.seleccion = 1 " & _
                            "AND c.idEfectividadControl = ec.idEfectividadControl"

        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Writes a reduction factor and contribution back to one relation keyed by
    ''' idEstudioAmenazaControl. The values are taken from the row as given; costs, seleccion and
    ''' the other columns are left untouched.
    ''' </summary>
    Public Sub ActualizarAporteAndReduccionControl(ByVal aporteReduccionControl As TblEstudioAmenazaControlRow, ByVal db As IDataBase) Implements IDaoEstudioAmenazaControl.ActualizarAporteAndReduccionControl
        Dim sql As String = "UPDATE EstudioAmenazaControl " & _
                            "SET factorRedControl = @factorRedControl, aporteControl = @aporteControl " & _
                            "WHERE idEstudioAmenazaControl = @idEstudioAmenazaControl"
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudioAmenazaControl", aporteReduccionControl.idEstudioAmenazaControl)
        parameters(1) = New CmdParameter("@factorRedControl", aporteReduccionControl.factorRedControl)
        parameters(2) = New CmdParameter("@aporteControl", aporteReduccionControl.aporteControl)
        db.ExecuteCommand(sql, CommandType.Text, parameters)
    End Sub

    ''' <summary>
    ''' Counts the selected relations that use the control across every study, since no study filter
    ''' is applied. COUNT always returns one row, holding 0 when nothing matches. The count sits in
    ''' column TotalAmenazasAsociadas of a DsEstudioAmenazaControl returned as Object, so callers
    ''' must cast the result.
    ''' </summary>
    Public Function ConsultarTotalAmenazasPorControl(ByVal idControl As Integer, ByVal db As IDataBase) As Object Implements IDaoEstudioAmenazaControl.ConsultarTotalAmenazasPorControl
        Dim sql As String = "SELECT COUNT(ea.idEstudioAmenaza) as TotalAmenazasAsociadas " & _
                                "FROM EstudioAmenaza ea, Control c, EstudioAmenazaControl eac, AmenazaControl ac " & _
                                "WHERE c.idControl = @idControl " & _
                                "AND c.idcontrol = ac.idControl " & _
                                "AND ac.idAmenazaControl = eac.idAmenazaControl " & _
                                "AND eac.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                "AND eac.seleccion = 1"
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idControl", idControl)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Lists the threats of one study for which the control is selected, each with the relation's
    ''' reduction factor, ordered by idAmenaza. The control must also be registered in
    ''' EstudioControl for that study, or nothing is returned.
    ''' </summary>
    Public Function ConsultarAmenazasAsociadasAlControl(ByVal idControl As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarAmenazasAsociadasAlControl
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String = "SELECT a.idAmenaza, a.descripcionamenaza, ISNULL(eac.factorRedControl, 0) as factorRedControl " & _
                                "FROM EstudioAmenaza ea, Control c, EstudioAmenazaControl eac, AmenazaControl ac, Amenaza a, EstudioControl ec " & _
                                "WHERE c.idControl = @idControl " & _
                                "AND ea.idEstudio = @idEstudio " & _
                                "AND c.idcontrol = ac.idControl " & _
                                "AND ac.idAmenazaControl = eac.idAmenazaControl " & _
                                "AND eac.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                "AND ac.idAmenaza = a.idAmenaza " & _
                                "AND eac.seleccion = 1 " & _
                                "AND ec.idEstudio = ea.idEstudio " & _
                                "AND ec.idControl = c.idControl " & _
                                "ORDER BY a.idAmenaza"
        Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl()
        Dim data As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@idControl", idControl)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(data.Tables(0))
        Return dsEstudioAmenazaControl
    End Function

    ''' <summary>
    ''' Builds rows for DsGuiaAutoaseguramientoControl from one study area. Each row pairs a
    ''' selected threat of the area's study, attached to this area through EstudioAmenazaArea, with
    ''' a selected control of that threat registered for the same study, and adds the
    ''' idEstudioControl. Ordering by area, threat and control lets a consumer group consecutive
    ''' rows.
    ''' </summary>
    Public Function ConsultarAmenazasYControlesParaGuia(ByVal idEstudioArea As Integer, ByVal db As IDataBase) As DsGuiaAutoaseguramientoControl Implements IDaoEstudioAmenazaControl.ConsultarAmenazasYControlesParaGuia
        Dim sql As String = "SELECT ea.idEstudioArea,ea.idArea," & _
                               "eam.idEstudioAmenaza, eam.idAmenaza, eaa.idEstudioAmenazaArea, " & _
                               "ac.idControl, ec.idEstudioControl " & _
                               "FROM EstudioAmenazaArea eaa, EstudioArea ea, EstudioAmenaza eam, EstudioAmenazaControl eac, AmenazaControl ac,EstudioControl ec " & _
                               "WHERE(ea.idEstudioArea = @idEstudioArea) " & _
                               "AND ea.idEstudio = eam.idEstudio AND eaa.idEstudioArea = ea.idEstudioArea AND eam.idEstudioAmenaza = eaa.idEstudioAmenaza  AND eam.seleccion = 1 " & _
                               "AND eac.idEstudioAmenaza = eam.idEstudioAmenaza AND ac.idAmenazaControl = eac.idAmenazaControl AND eac.seleccion = 1 " & _
                               "AND ac.idControl=ec.idControl AND ec.idEstudio=eam.idEstudio " & _
                               "ORDER BY ea.idArea,eam.idAmenaza, ac.idControl "

        Dim dsGui As New DsGuiaAutoaseguramientoControl
        Dim data As New DataSet
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
        db.ExecuteQuery(data, sql, CommandType.Text, params)
        dsGui.TblGuiaAutoaseguramientoControl.Merge(data.Tables(0))
        Return dsGui
    End Function

    ''' <summary>
    ''' Sets the seleccion flag of one relation. The seleccion = 1 filters in the selected-controls,
    ''' contribution, effectiveness-sum, threat-count, threats-by-control and guide queries all
    ''' depend on this flag.
    ''' </summary>
    Public Sub ActualizarSeleccionDeControlesPorAmenaza(ByVal seleccionControl As TblEstudioAmenazaControlRow, ByVal db As IDataBase) Implements IDaoEstudioAmenazaControl.ActualizarSeleccionDeControlesPorAmenaza
        Dim sql As String = "UPDATE EstudioAmenazaControl SET seleccion = @seleccion WHERE idEstudioAmenazaControl = @idEstudioAmenazaControl"
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudioAmenazaControl", seleccionControl.idEstudioAmenazaControl)
        parameters(1) = New CmdParameter("@seleccion", seleccionControl.seleccion)
        db.ExecuteCommand(sql, CommandType.Text, parameters)
    End Sub
    ''' <summary>
    ''' Builds the report of threats and their controls for a study, limited to study threats with
    ''' seleccion = 1, each with class text, type text and inherent-risk level text. Relation rows
    ''' come from ByPass_EstudioEscenarioAmenazaControl rather than EstudioAmenazaControl, so the
    ''' relation's own seleccion flag plays no part. The control must belong to the same company as
    ''' the study threat, and the level text is the one RiesgoInherenteEmpresa defines for that
    ''' company. DISTINCT collapses rows that source repeats.
    ''' </summary>
    Public Function ReporteIdentificacionControlesPorAmenaza(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteIdentificacionControlesPorAmenaza
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sql As String
        ' STR with length 1 renders the inherent-risk value as one rounded character, so a value
        ' of 3 yields '3 - ' followed by the level text. A value of 10 or more does not fit in one
        ' character, and STR returns '*' instead.
        sql = "SELECT DISTINCT Amenaza.idAmenaza, Amenaza.descripcionAmenaza, Amenaza.detalleAmenaza, Control.idControl, Control.descripcionControl, " & _
        "Control.detalleControl, dmClase.texto AS TextoClase, dmTipo.texto AS TextoTipo, Str(riesgoInherente.valorRiesgoInherente, 1) + ' - ' + dmNivelRiesgo.texto AS TextoNivelRiesgo " & _
        "FROM EstudioAmenaza INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza " & _
            "INNER JOIN ByPass_EstudioEscenarioAmenazaControl ON EstudioAmenaza.idEstudioAmenaza = ByPass_EstudioEscenarioAmenazaControl.idEstudioAmenaza " & _
            "INNER JOIN AmenazaControl ON ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl = AmenazaControl.idAmenazaControl " & _
            "INNER JOIN Control ON EstudioAmenaza.idEmpresa = Control.idEmpresa " & _
                "   AND AmenazaControl.idControl = Control.idControl " & _
            "INNER JOIN ClaseControl ON ClaseControl.idClase = Control.idClase " & _
            "INNER JOIN DescripcionModificada dmClase ON dmClase.idDescripcion = ClaseControl.idDescripcion " & _
            "INNER JOIN TipoControl ON TipoControl.idTipo = Control.idTipo " & _
            "INNER JOIN DescripcionModificada dmTipo ON dmTipo.idDescripcion = TipoControl.idDescripcion " & _
            "INNER JOIN RiesgoInherente ON RiesgoInherente.idRiesgo = EstudioAmenaza.idRiesgoInherente " & _
            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo " & _
                "   AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " & _
            "INNER JOIN DescripcionModificada dmNivelRiesgo ON RiesgoInherenteEmpresa.idDescripcion = dmNivelRiesgo.idDescripcion " & _
        "WHERE EstudioAmenaza.idEstudio = @IdEstudio AND EstudioAmenaza.seleccion = 1 " & _
        "ORDER BY Amenaza.idAmenaza"

        Dim parameters(0) As CmdParameter
        Dim ds As New DataSet
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        ' Returns the filled untyped DataSet without merging it into a typed dataset, so callers
        ' read columns by the names given in the SELECT.
        Return ds
    End Function
End Class
End Namespace
