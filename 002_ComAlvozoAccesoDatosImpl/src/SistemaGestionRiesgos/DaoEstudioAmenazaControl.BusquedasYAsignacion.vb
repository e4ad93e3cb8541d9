' Reads study-threat-control data for the risk management study screens. Each method builds a
' fixed SQL text with named parameters and runs it through IDataBase.ExecuteQuery into a new
' DataSet. The first three methods copy the first result table into a typed
' DsEstudioAmenazaControl; the rest return the raw DataSet. Only
' ConsultarControlesDeAmenazaPorIdEstudioAmenazaConDb takes its database from the caller; the
' others get it from LocalizadorAccesoDatos on every call. The methods share no state and can be
' called in any order. Caller values always travel as CmdParameter objects; ControlesPorAmenaza
' only appends fixed filter clauses, depending on which filters are non-empty.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.SqlClient

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Acceso a datos para EstudioAmenazaControl
    ''' </summary>
    Partial Public Class DaoEstudioAmenazaControl
        Implements IDaoEstudioAmenazaControl
        ''' <summary>
        ''' Consulta Los Controles De Amenaza Por Id Estudio Amenaza
        ''' </summary>
        ''' <param name="idEstudioAmenaza">Identificador de la amenaza dentro del estudio</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function ConsultarControlesDeAmenazaPorIdEstudioAmenazaConDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenazaControl
            ' Unlike the other methods, this one uses the IDataBase the caller passes in, so it
            ' runs against whatever connection that object wraps. It is not part of the
            ' IDaoEstudioAmenazaControl interface.
            Dim sSql As String
            Dim dts As DataSet
            Dim ds As DsEstudioAmenazaControl
            Dim params() As CmdParameter
            ' The comma join with the WHERE link acts as an inner join. Only study-threat-control
            ' rows whose idAmenazaControl exists in AmenazaControl come back, each with the
            ' idControl taken from AmenazaControl. An unknown idEstudioAmenaza yields an empty
            ' table.
            sSql = "SELECT eac.idEstudioAmenaza, eac.idAmenazaControl, ac.idControl FROM EstudioAmenazaControl eac, AmenazaControl ac" + _
                " WHERE eac.idEstudioAmenaza = @idEstudioAmenaza AND eac.idAmenazaControl = ac.idAmenazaControl"
            ds = New DsEstudioAmenazaControl
            dts = New DataSet

            ' ReDim with upper bound 0 creates a one-element array.
            ReDim params(0)
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            ' The empty third argument leaves ExecuteQuery's optional parameter at its default.
            ' The rows land in a table that is read as Tables(0) below.
            db.ExecuteQuery(dts, sSql, , params)

            ' Merge copies the untyped rows into the typed table, matching columns by name.
            ' Tables(0) assumes ExecuteQuery added at least one table to dts.
            ds.TblEstudioAmenazaControl.Merge(dts.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Consulta los controles de amenaza por estudio amenaza busqueda por descripcion
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudioAmenaza">Identificador de la amenaza dentro del estudio</param>
        ''' <param name="descripcionControl">Descripcion del control</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorDescripcion(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal descripcionControl As String) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorDescripcion
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim ds As DsEstudioAmenazaControl
            Dim params() As CmdParameter
            ' This nested join first left-joins AmenazaControl to every EstudioAmenazaControl row
            ' of the given study threat. The outer ON then keeps only pairs whose ac.idControl
            ' equals the control and whose eac.idAmenazaControl equals ac.idAmenazaControl. Every
            ' company control that passes the WHERE appears at least once. A control with no such
            ' pair gets zeros through ISNULL. For example, control 5 linked by AmenazaControl 12
            ' to EstudioAmenazaControl 40 of study threat 7 gives (5, text, 40, 7, 12); an
            ' unlinked control 6 gives (6, text, 0, 0, 0).
            sSql = "SELECT c.idControl, c.descripcionControl, ISNULL (eac.idEstudioAmenazaControl, 0) AS idEstudioAmenazaControl, ISNULL (eac.idEstudioAmenaza,0) AS idEstudioAmenaza, ISNULL( eac.idAmenazaControl,0)AS idAmenazaControl " + _
            "FROM Control c LEFT OUTER JOIN AmenazaControl ac LEFT OUTER JOIN EstudioAmenazaControl eac ON eac.idEstudioAmenaza = @idEstudioAmenaza ON  ac.idControl = c.idControl AND eac.idAmenazaControl = ac.idAmenazaControl " + _
            "WHERE c.idEmpresa = @idEmpresa AND c.descripcionControl like @descripcionControl " + _
            "ORDER BY eac.idEstudioAmenazaControl DESC"

            ds = New DsEstudioAmenazaControl
            dts = New DataSet

            ' The array has three elements, one for each named parameter in the text.
            ReDim params(2)
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Wrapping the text in % gives a contains match. An empty or Nothing description
            ' becomes "%%", which matches every non-null description. Any % or _ inside the
            ' caller's text keeps its LIKE wildcard meaning.
            params(2) = New CmdParameter("@descripcionControl", String.Concat("%", descripcionControl, "%"))

            db.ExecuteQuery(dts, sSql, , params)

            ds.TblEstudioAmenazaControl.Merge(dts.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Consula los controles de amenaza por estudio amenaza busqueda por id control
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudioAmenaza">Identificador de la amenaza dentro del estudio</param>
        ''' <param name="idControl">Identificador del control</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorIdControl(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal idControl As Integer) As DsEstudioAmenazaControl Implements IDaoEstudioAmenazaControl.ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorIdControl
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim ds As DsEstudioAmenazaControl
            Dim params() As CmdParameter
            ' The join is the same as in the description search, but the filter is an exact
            ' idControl. The result holds rows only for that control: one per matching assignment
            ' pair, or a single zeroed row when there are none.
            sSql = "SELECT c.idControl, c.descripcionControl, ISNULL (eac.idEstudioAmenazaControl, 0) AS idEstudioAmenazaControl, ISNULL (eac.idEstudioAmenaza,0) AS idEstudioAmenaza, ISNULL( eac.idAmenazaControl,0)AS idAmenazaControl " + _
                "FROM Control c LEFT OUTER JOIN AmenazaControl ac LEFT OUTER JOIN EstudioAmenazaControl eac ON eac.idEstudioAmenaza = @idEstudioAmenaza ON  ac.idControl = c.idControl AND eac.idAmenazaControl = ac.idAmenazaControl " + _
                "WHERE c.idEmpresa = @idEmpresa AND c.idControl = @idControl " + _
                "ORDER BY eac.idEstudioAmenazaControl DESC"

            ds = New DsEstudioAmenazaControl
            dts = New DataSet

            ' There are three parameters: the study threat, the company and the control id.
            ReDim params(2)
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idControl", idControl)

            db.ExecuteQuery(dts, sSql, , params)

            ds.TblEstudioAmenazaControl.Merge(dts.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Consulta las amenazas donde en el entorno se tomo la decision de no agregar controles
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <param name="idEscenario">Identificador del escenario</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function ConsultarAmenazasSinControles(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As System.Data.DataSet Implements IDaoEstudioAmenazaControl.ConsultarAmenazasSinControles
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim params() As CmdParameter

            'Se modifico el query para traer los controles
            sSql = "  SELECT Amenaza.idAmenaza, Amenaza.descripcionAmenaza, EstudioAmenaza.idEstudioAmenaza,   " & _
                    "ByPass_EstudioEscenarioAmenazaControl.idEstudioEscenarioAmenazaControl, Control.idControl, Control.descripcionControl   " & _
                    "FROM EstudioAmenaza INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza   " & _
                    "LEFT JOIN ByPass_EstudioEscenarioAmenazaControl ON EstudioAmenaza.idEstudioAmenaza = ByPass_EstudioEscenarioAmenazaControl.idEstudioAmenaza                                                  " & _
                    "AND ByPass_EstudioEscenarioAmenazaControl.idEstudioEscenario = @idEstudioEscenario   " & _
                    "LEFT JOIN AmenazaControl ON AmenazaControl.idAmenazaControl = ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl   " & _
                    "AND AmenazaControl.idAmenaza = Amenaza.idAmenaza    " & _
                    "LEFT JOIN Control ON Control.idControl = AmenazaControl.idControl    " & _
                    "LEFT JOIN EstudioAmenazaEscenario ON EstudioAmenazaEscenario.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza    " & _
                    "LEFT JOIN EstudioEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario    " & _
                    "WHERE EstudioAmenaza.idEstudio = @idEstudio   " & _
                    "AND EstudioAmenaza.idEmpresa = @idEmpresa   " & _
                    "AND EstudioEscenario.idEscenario = @idEscenario   " & _
                    "AND EstudioAmenaza.seleccion = 1     " & _
                    "ORDER BY Amenaza.idAmenaza, Control.idControl "

            dts = New DataSet

            ' The array was never sized, so ReDim Preserve just allocates four elements and has
            ' nothing to keep.
            ReDim Preserve params(3)
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            params(2) = New CmdParameter("@idEscenario", idEscenario)
            params(3) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)


            db.ExecuteQuery(dts, sSql, , params)

            Return dts

        End Function

        ''' <summary>
        ''' Consulta los escenarios que no tienen amenazas asociadas
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function EscenariosSinAmenazas(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As System.Data.DataSet Implements IDaoEstudioAmenazaControl.EscenariosSinAmenazas
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim params() As CmdParameter

            ' The subquery groups the study's scenarios and adds up the seleccion flags of their
            ' linked threats, counting NULL as 0 and casting to Int so SUM can add them. A
            ' scenario whose sum is 0 has no selected threat. The outer query then lists every
            ' linked threat id of those scenarios, with NULL idAmenaza when a scenario has no
            ' threat at all. For example, scenario 3 with unselected threats 8 and 9 gives rows
            ' (3, 8) and (3, 9), while scenario 4 with selected threat 10 is left out.
            sSql = "SELECT EstudioEscenario.idEscenario, EstudioAmenaza.idAmenaza FROM EstudioEscenario " & _
            "LEFT JOIN EstudioAmenazaEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario " & _
            "LEFT JOIN EstudioAmenaza ON EstudioAmenaza.idEstudioAmenaza = EstudioAmenazaEscenario.idEstudioAmenaza " & _
            "WHERE EstudioEscenario.idEstudio = @idEstudio AND EstudioEscenario.idEscenario IN ( " & _
            "SELECT EstudioEscenario.idEscenario FROM EstudioEscenario " & _
            "LEFT JOIN EstudioAmenazaEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario " & _
            "LEFT JOIN EstudioAmenaza ON EstudioAmenaza.idEstudioAmenaza = EstudioAmenazaEscenario.idEstudioAmenaza " & _
            "WHERE EstudioEscenario.idEstudio = @idEstudio " & _
            "GROUP BY EstudioEscenario.idEscenario HAVING SUM(Cast(IsNull(EstudioAmenaza.seleccion, 0) As Int)) = 0" & _
            ")"


            dts = New DataSet

            ' The array has one element, because only @idEstudio appears in the text.
            ReDim Preserve params(0)
            params(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(dts, sSql, , params)

            Return dts

        End Function

        ''' <summary>
        ''' Consulta los valores de proteccion existente, riesgo residual y riesgo inherente para la amenaza  específica  en el apartado de hallazgos
        ''' </summary>
        ''' <param name="IdEstudio">Identificador del estudio</param>
        ''' <param name="IdAmenaza">Identificador de la amenaza dentro del estudio</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function ResultadoProteccionExistenteYRiesgoResidualparaAmenazaenHallazgos(ByVal IdEstudio As Integer, Optional ByVal IdAmenaza As String = "") As System.Data.DataSet Implements IDaoEstudioAmenazaControl.ResultadoProteccionExistenteYRiesgoResidualparaAmenazaenHallazgos
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim params() As CmdParameter

            ' The derived table ValoresPEyRI gathers, for each selected threat in the study's
            ' areas, its inherent risk value and its existing protection value. Each value comes
            ' with the company's description text, shown as "value - text" (for example "4 - T"),
            ' plus the inherent level color. RiesgoResidual is then looked up by the pair of
            ' inherent risk and protection values to get the residual value, its text and its
            ' color. A threat whose pair has no RiesgoResidual row drops out. DISTINCT collapses
            ' the copies that arise when a threat belongs to several areas.
            sSql = "  SELECT DISTINCT ValoresPEyRI.*,CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual,nivelriesgo.colorNivel AS colorNivelRR  " & _
            "FROM  " & _
            "(    " & _
            "SELECT      " & _
            "a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion,    " & _
            "(CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,    " & _
            "(CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,    " & _
            "nr1.colorNivel as colorNivel    " & _
            "FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,    " & _
            "EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,    " & _
            "RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,    " & _
            "ProtExistenteRiesgoResidualEmpresa pee,    " & _
            "DescripcionModificada dri,    " & _
            "DescripcionModificada dpe, DescripcionModificada drr    " & _
            ",NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p    " & _
            "WHERE eao.idEstudio = @idEstudio    " & _
            "AND eao.idArea = ao.idArea    " & _
            "AND eao.idEstudioArea = eaa.idEstudioArea    " & _
            "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza    " & _
            "AND ea.idAmenaza = a.idAmenaza    " & _
            "AND ea.seleccion=1    " & _
            "AND ea.idRiesgoInherente = ri.idRiesgo    " & _
            "AND ri.idRiesgo = rie.idRiesgo    " & _
            "AND rie.idDescripcion = dri.idDescripcion    " & _
            "AND rie.idEmpresa = ea.idEmpresa    " & _
            "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa    " & _
            "AND pee.idProteccion = pe.idProteccion    " & _
            "AND pee.idDescripcionPE = dpe.idDescripcion    " & _
            "AND pee.idDescripcionRR = drr.idDescripcion    " & _
            "AND pee.idEmpresa = ea.idEmpresa     " & _
            "AND p.idNivel = nr2.idNivel     " & _
            "AND ri.idNivel = nr1.idNivel       " & _
            "AND pe.idProteccion = p.idProteccion   " & _
            ") as ValoresPEyRI  " & _
            "INNER JOIN dbo.RiesgoResidual ON             " & _
            "RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente  " & _
            "and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion  " & _
            "INNER JOIN descripcionmodificada ON             " & _
            "RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
            "INNER JOIN nivelriesgo ON             " & _
            "RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
            "WHERE ValoresPEyRI.idAmenaza=IsNull(@idAmenaza, ValoresPEyRI.idAmenaza)   " & _
            "ORDER BY  ValoresPEyRI.idAmenaza  "

            dts = New DataSet

            ' The array has two elements, for the study and the optional threat.
            ReDim Preserve params(1)
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            ' Both the default "" and Nothing compare equal to "" in VB. Either one sends DBNull,
            ' which returns all threats; any other text is sent as the threat to match.
            If IdAmenaza = "" Then
                params(1) = New CmdParameter("@idAmenaza", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idAmenaza", IdAmenaza)
            End If

            db.ExecuteQuery(dts, sSql, , params)

            Return dts

        End Function

        ''' <summary>
        ''' Consulta la seccion Asignar Controles a cada Amenaza del resgistro
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <param name="idEscenario">Identificador del Escenario</param>
        ''' <returns>Dataset que satisface los parametros de entrada</returns>
        Public Function AmenazaParaAsignarControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As System.Data.DataSet Implements IDaoEstudioAmenazaControl.AmenazaParaAsignarControl
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim params() As CmdParameter

            ' The query lists the selected threats of the study and company that are linked to the
            ' given scenario, one row per link. Terminado comes from a subquery. TOP 1 1 yields 1
            ' when there is at least one bypass row for this study threat and this study scenario
            ' whose AmenazaControl belongs to the same threat. With no such row, the subquery
            ' yields NULL; NULL = 1 is not true, so the CASE falls to 0. For example, a threat
            ' with one matching bypass row gets Terminado 1, and one with none gets 0.
            sSql = "  SELECT Amenaza.idAmenaza, Amenaza.descripcionAmenaza, EstudioAmenaza.idEstudioAmenaza, Amenaza.detalleAmenaza,   " & _
                    "CASE WHEN (SELECT TOP 1 1   " & _
                    "FROM ByPass_EstudioEscenarioAmenazaControl    " & _
                    "INNER JOIN AmenazaControl ON AmenazaControl.idAmenazaControl = ByPass_EstudioEscenarioAmenazaControl.idAmenazaControl   " & _
                    "INNER JOIN EstudioAmenaza AS ea ON ea.idEstudioAmenaza = ByPass_EstudioEscenarioAmenazaControl.idEstudioAmenaza    " & _
                    "INNER JOIN Amenaza AS a ON a.idAmenaza = ea.idAmenaza    " & _
                    "AND AmenazaControl.idAmenaza = a.idAmenaza    " & _
                    "WHERE a.idAmenaza = Amenaza.idAmenaza    " & _
                    "AND ByPass_EstudioEscenarioAmenazaControl. idEstudioEscenario = EstudioEscenario.idEstudioEscenario   " & _
                    "AND ea.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza) = 1 THEN 1 ELSE 0 END AS Terminado   " & _
                    "FROM EstudioAmenaza    " & _
                    "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza     " & _
                    "INNER JOIN EstudioAmenazaEscenario ON EstudioAmenazaEscenario.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza    " & _
                    "INNER JOIN EstudioEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario    " & _
                    "WHERE EstudioAmenaza.idEstudio = @idEstudio    " & _
                    "AND EstudioAmenaza.idEmpresa = @idEmpresa    " & _
                    "AND EstudioAmenaza.seleccion = 1     " & _
                    "AND EstudioEscenario.idEscenario = @idEscenario    " & _
                    "ORDER BY Amenaza.idAmenaza  "

            dts = New DataSet

            ' The array has three elements, matching the three named parameters.
            ReDim Preserve params(2)
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            params(2) = New CmdParameter("@idEscenario", idEscenario)

            db.ExecuteQuery(dts, sSql, , params)

            Return dts

        End Function

        ''' <summary>
        ''' The method returns the company's controls with their class and type description texts.
        ''' The Seleccionado, AmenazaCtl and EstudioAmenazaCtl columns show whether each control is
        ''' assigned to the given study threat. The optional control id and description filters
        ''' narrow the list.
        ''' </summary>
        Public Function ControlesPorAmenaza(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal idControl As String, ByVal descripcionControl As String) As System.Data.DataSet Implements IDaoEstudioAmenazaControl.ControlesPorAmenaza
            Dim db As IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sSql As String
            Dim dts As DataSet
            Dim params() As CmdParameter

            ' The LEFT JOIN subquery collects the controls assigned to the study threat through
            ' EstudioAmenazaControl. Unassigned controls get 0 in the three IsNull columns;
            ' assigned ones carry their ids. The inner joins to TipoControl, ClaseControl and
            ' their descriptions leave out controls that lack a type or class description. A
            ' control assigned through several AmenazaControl rows appears once for each.
            sSql = "SELECT Control.idControl, Control.descripcionControl, Control.detalleControl, " & _
                   "Control.idClase, Control.idTipo, Clase.texto AS ClaseControl, Tipo.texto AS TipoControl, " & _
                   "IsNull(ControlAmenaza.idControl, 0) AS Seleccionado, IsNull(ControlAmenaza.idAmenazaControl, 0) AS AmenazaCtl, " & _
                   "IsNull(ControlAmenaza.idEstudioAmenazaControl, 0) AS EstudioAmenazaCtl " & _
                   "FROM Control " & _
                   "INNER JOIN TipoControl ON TipoControl.idTipo = Control.idTipo " & _
                   "INNER JOIN DescripcionModificada AS Tipo ON Tipo.idDescripcion = TipoControl.idDescripcion " & _
                   "INNER JOIN ClaseControl ON ClaseControl.idClase = Control.idClase " & _
                   "INNER JOIN DescripcionModificada AS Clase ON Clase.idDescripcion = ClaseControl.idDescripcion " & _
                   "LEFT JOIN (SELECT AmenazaControl.idControl, AmenazaControl.idAmenazaControl, EstudioAmenazaControl.idEstudioAmenazaControl " & _
                   "FROM AmenazaControl " & _
                   "INNER JOIN EstudioAmenazaControl ON EstudioAmenazaControl.idAmenazaControl = AmenazaControl.idAmenazaControl " & _
                   "WHERE EstudioAmenazaControl.idEstudioAmenaza = @idEstudioAmenaza) AS ControlAmenaza ON ControlAmenaza.idControl = Control.idControl " & _
                   "WHERE Control.idEmpresa = @idEmpresa "

            ' A filter clause is added only for a non-empty argument; Nothing also counts as
            ' empty. When a clause is present its parameter is non-null, so the IsNull fallback
            ' inside it never applies.
            If idControl <> "" Then
                sSql += "AND Control.idControl = IsNull(@idControl, Control.idControl) "
            End If
            If descripcionControl <> "" Then
                ' The parameter is wrapped in % below, so this is a contains match on the
                ' description.
                sSql += "AND Control.descripcionControl LIKE IsNull(@descripcionControl, Control.descripcionControl) "
            End If
            ' ORDER BY 8 refers to the eighth select column, Seleccionado. DESC puts assigned
            ' controls, which have non-zero ids, before the unassigned zeros, with ties ordered by
            ' idControl. Adding or reordering the select columns changes which column this sorts
            ' on.
            sSql += "ORDER BY 8 DESC, Control.idControl"

            dts = New DataSet

            ' The array always has four elements. @idControl and @descripcionControl are sent even
            ' when their clauses were not appended; they are then simply not used by the text.
            ReDim Preserve params(3)
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' IIf returns Object and evaluates both branches. An empty filter sends DBNull;
            ' otherwise the id text, or the description wrapped in %, is sent.
            params(2) = New CmdParameter("@idControl", IIf(idControl = "", DBNull.Value, idControl))
            params(3) = New CmdParameter("@descripcionControl", _
                                          IIf(descripcionControl = "", DBNull.Value, String.Concat("%", descripcionControl, "%")))

            db.ExecuteQuery(dts, sSql, , params)

            Return dts
        End Function

    End Class
End Namespace
