' Builds read-only reports for an audit study that consolidate inherent-risk and
' existing-protection values, grouped by scenario, risk category or organisational area, and finds
' the residual risk that each resulting pair maps to. Every method follows the same path: it gets
' the database service from LocalizadorAccesoDatos, builds a parameterised T-SQL string, runs it
' with ExecuteQuery into a new DataSet and returns that DataSet. The class keeps no state, so its
' methods can be called in any order. The detail queries average values per group and join the
' rounded averages back to the RiesgoResidual table, while the Total queries average those group
' averages again into a single pair. The remaining methods list audit findings per area, scenario
' or category, and valoresYColoresRiesgoResidual looks up the residual value, colour and text for
' one given pair.
Imports Com.Alvozo.AccesoDatos
Imports System.Data
Namespace audEjecutarAuditoria
Public Class audDaoConsolidadoProteccionExistente
#Region "Consolidado Proteccion Existente"

    ''' <summary>
    ''' Returns at most one row: the study-wide inherent and protection values and the residual
    ''' value found for that rounded pair. The code averages each scenario's threat values and
    ''' rounds per scenario, then averages those scenario figures and rounds again, so every
    ''' scenario weighs the same however many threats it holds. Example: scenario A has threats at 2
    ''' and 3, which average 2.5 and round to 3. Scenario B has one threat at 4. The total is
    ''' avg(3,4) = 3.5, which rounds to 4.
    ''' </summary>
    Public Function TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(ByVal idEstudio As Integer) As DataSet
        ' The database service is fetched inside each method and held only in a local variable, so
        ' nothing is shared between calls.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The innermost level starts from EstudioAmenazaEscenario, and its idProteccionEmpresa
        ' picks the company protection row, so protection is taken per threat within a scenario.
        ' Only selected threats (seleccion = 1) count. The inner join to RiesgoResidual on the
        ' exact inherent/protection pair drops any threat whose pair has no matrix row before
        ' averaging. Both values are cast to decimal(10,0) before AVG, so the average is computed
        ' on decimals and keeps its fraction until the explicit casts round it.
        Dim sql As String = "   SELECT valorFinal.valorRiesgoInherente,valorFinal.valorProteccion,valorRiesgoResidual " & _
                            " FROM " & _
                            " ( " & _
                            "       SELECT cast(avg(cast(PromedioRI as decimal(10,2))) as decimal(10,0)) as valorRiesgoInherente " & _
                            "       ,Cast(avg(cast(PromedioPE as decimal(10,2)))  as decimal(10,0)) as valorProteccion  " & _
                            "       FROM   " & _
                            "       (        " & _
                            "           SELECT idEscenario,descripcionEscenario, " & _
                            "           Cast(Cast(avg(ValorRiesgoinherente ) as decimal (10,2) ) as decimal(10,0)) as promedioRI, " & _
                            "           CAST(Cast(avg(ValorProteccion ) as decimal (10,2) ) as decimal(10,0)) as promedioPE  " & _
                            "    	  FROM   " & _
                            "    	 (        " & _
                            "    	       SELECT ee.idEstudioEscenario, e.idEscenario, e.descripcionEscenario, " & _
                            " 			      a.idAmenaza, a.descripcionAmenaza, " & _
                            " 			      Cast(ri.valorRiesgoInherente as decimal(10,0)) as valorRiesgoInherente, " & _
                            " 			      Cast(perr.valorProteccion as decimal(10,0)) as valorProteccion, " & _
                            " 			      (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,  " & _
                            " 			      (CONVERT(VARCHAR, perr.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,  " & _
                            " 			      dri.texto as TextoriesgoInherente, dpe.texto as textoProteccionExistente,  " & _
                            " 			      nr1.colorNivel as colorNivel  , CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual, '' as opinion , " & _
                            " 			      (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual ," & _
                            " 			      descripcionModificada.texto as textoRiesgoResidual ,nivelriesgo.colorNivel AS colorNivelRR   " & _
                            "    		   FROM EstudioAmenazaEscenario eae  " & _
                            "    		   INNER JOIN  EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario   " & _
                            "    		   INNER JOIN  Escenario e ON ee.idEscenario = e.idEscenario   " & _
                            "    		   INNER JOIN EstudioAmenaza ea  ON eae.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
                            "    										  AND ea.seleccion = 1 " & _
                            " 		   INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza   " & _
                            "    		   INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo   " & _
                            "    		   INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   " & _
                            "    												AND rie.idEmpresa = ea.idEmpresa   " & _
                            "    		   INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion " & _
                            " 		   INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel   " & _
                            "    		   INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON eae.idProteccionEmpresa = perrEmp.idProteccionEmpresa   " & _
                            "    		   INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion   " & _
                            "    		   INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion   " & _
                            "    		   INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel   " & _
                            "    		   INNER JOIN dbo.RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente   " & _
                            "    										AND RiesgoResidual.valorproteccion=perr.valorproteccion   " & _
                            "    		   INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
                            "    		   INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
                            " 		   WHERE ee.idEstudio = @idEstudio   " & _
                            "     	    ) AS ValoresPEyRIyRR   " & _
                            "        " & _
                            "    	   GROUP BY idEscenario,descripcionEscenario " & _
                            "    	 " & _
                            "     ) AS PromediosPEyRIyRR   " & _
                            " ) AS ValorFinal  " & _
                            "  INNER JOIN dbo.RiesgoResidual ON " & _
                            "    				 RiesgoResidual.valorriesgoinherente = ValorFinal.valorriesgoinherente   " & _
                            "    				 and RiesgoResidual.valorproteccion=ValorFinal.valorproteccion   " & _
                            "    INNER JOIN descripcionmodificada ON " & _
                            "   				 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
                            "    INNER JOIN nivelriesgo ON  " & _
                            "    				 RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                            "    "
        ' A new DataSet is created on each call and handed to ExecuteQuery to fill; nothing is
        ' cached between calls.
        Dim ds As New DataSet

        ' In VB, parameters(0) declares a one-element array (upper bound 0), which matches the
        ' single @idEstudio placeholder.
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)



        ' If no threat survives the joins, GROUP BY yields no scenarios and the outer AVG returns
        ' one row of NULLs. The final join on RiesgoResidual cannot match NULL, so the result has
        ' no rows. The result is also empty when the rounded pair has no matrix entry.
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Returns at most one row for the whole study, built from risk categories. Per-category
    ''' averages keep two decimals instead of being rounded to whole numbers, and only the final
    ''' average is rounded. Example: category X has threats at 2 and 3, giving 2.50, and category Y
    ''' has one threat at 2, giving 2.00. The total is 2.25, which rounds to 2. The scenario-style
    ''' rounding would turn these into 3 and 2 and give 3.
    ''' </summary>
    Public Function TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The query uses comma joins, so every table in the FROM list must be tied in by a WHERE
        ' condition; removing one condition would multiply rows through a cross product. A threat
        ' is placed in a category through RiesgoAmenaza (ra.idAmenaza = ea.idAmenaza), so a threat
        ' listed under several categories contributes to each. The condition ea.idEstudio =
        ' ec.idEstudio keeps threats of other studies out. The dri, dpe and drr aliases each
        ' require the matching description rows to exist, even though drr adds no column.
        Dim sql As String = " SELECT valorFinal.valorRiesgoInherente,valorFinal.valorProteccion,valorRiesgoResidual" & _
                            " FROM (" & _
                            "  SELECT   " & _
                            "   Cast(avg(cast(PromedioRI as decimal(10,2))) as decimal(10,0)) as valorRiesgoInherente    " & _
                            "  ,Cast(avg(cast(PromedioPE as decimal(10,2))) as decimal(10,0)) as valorProteccion     " & _
                            "   FROM     " & _
                            "   (" & _
                            "   	SELECT idCategoriaRiesgo,descripcionCategoria,Cast(avg(Cast(ValorRiesgoinherente as decimal(10,2))) as decimal(10,2))  as promedioRI,Cast(avg(Cast(ValorProteccion as decimal(10,2))) as decimal(10,2)) as promedioPE    " & _
                            "   	FROM    " & _
                            "   	(    " & _
                            "   	  SELECT ValoresPEyRI.*,RiesgoResidual.valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual,nivelriesgo.colorNivel AS colorNivelRR       " & _
                            "   	  FROM       " & _
                            "   	  (       " & _
                            "   		SELECT ec.idEstudioCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria,      " & _
                            "   		a.idAmenaza, a.descripcionAmenaza,        " & _
                            "   		ri.valorRiesgoInherente ,valorProteccion,       " & _
                            "   		(CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,       " & _
                            "   		(CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente      " & _
                            "   		FROM EstudioCategoria ec, CategoriaRiesgo cr, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra,    " & _
                            "   		EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,        " & _
                            "   		RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,    " & _
                            "   		ProtExistenteRiesgoResidualEmpresa pee,        " & _
                            "   		DescripcionModificada dri,        " & _
                            "   		DescripcionModificada dpe, DescripcionModificada drr      " & _
                            "   		WHERE ec.idEstudio = @idEstudio        " & _
                            "   		AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo        " & _
                            "   		AND ec.idEstudioCategoria = rae.idEstudioCategoria      " & _
                            "   		AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza        " & _
                            "   		AND ra.idAmenaza = ea.idAmenaza        " & _
                            "   		AND ea.idAmenaza = a.idAmenaza        " & _
                            "   		AND ea.seleccion=1       " & _
                            "   		AND ea.idRiesgoInherente = ri.idRiesgo        " & _
                            "   		AND ri.idRiesgo = rie.idRiesgo        " & _
                            "   		AND rie.idDescripcion = dri.idDescripcion   " & _
                            "   		AND rie.idEmpresa = ea.idEmpresa        " & _
                            "   		AND ea.idProteccionEmpresa = pee.idProteccionEmpresa        " & _
                            "   		AND pee.idProteccion = pe.idProteccion        " & _
                            "   	    AND pee.idDescripcionPE = dpe.idDescripcion       " & _
                            "   		AND pee.idDescripcionRR = drr.idDescripcion       " & _
                            "   		AND pee.idEmpresa = ea.idEmpresa     " & _
                            "   		AND ea.idEstudio=ec.idEstudio      " & _
                            "   	  ) as ValoresPEyRI      " & _
                            "   	  INNER JOIN dbo.RiesgoResidual ON       " & _
                            "   						 RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente      " & _
                            "   						 and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion      " & _
                            "   	  INNER JOIN descripcionmodificada ON      " & _
                            "   						 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion       " & _
                            "   	  INNER JOIN nivelriesgo ON       " & _
                            "   						 RiesgoResidual.idNivel = nivelriesgo.idNivel       " & _
                            "   	) AS ValoresPEyRIyRR     " & _
                            "   	GROUP BY idCategoriaRiesgo,descripcionCategoria    " & _
                            "    ) AS PromediosPEyRIyRR    " & _
                             " ) as valorFinal  " & _
                          " INNER JOIN dbo.RiesgoResidual ON       " & _
                            "   						 RiesgoResidual.valorriesgoinherente = valorFinal.valorRiesgoInherente      " & _
                            "   						 and RiesgoResidual.valorproteccion=valorFinal.valorProteccion      " & _
                            "  INNER JOIN descripcionmodificada ON      " & _
                            "   						 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion       " & _
                            "  INNER JOIN nivelriesgo ON       " & _
                            "   						 RiesgoResidual.idNivel = nivelriesgo.idNivel    " & _
                            "    "

        ' The DataSet is filled by ExecuteQuery below; like the scenario total, it ends up with no
        ' rows when the study has no qualifying threats or the rounded pair is missing from
        ' RiesgoResidual.
        Dim ds As New DataSet

        ' @idEstudio is the only placeholder in this query, and it is used once, against
        ' ec.idEstudio.
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns at most one row for the whole study, built from organisational areas. Each area
    ''' averages the threats linked to it through EstudioAmenazaArea, and the area figures are then
    ''' averaged. The column order differs from the scenario and category totals (the residual value
    ''' comes second), so any reader that accesses columns by position must account for that.
    ''' </summary>
    Public Function TotalPromedioConsolidadoProteccionExistentePorDependencia(ByVal idEstudio As Integer) As DataSet
        ' In the query below, the second ProtExistenteRiesgoResidual alias p and NivelRiesgo nr2
        ' only require the protection row to have a matching level; they add no column. nr1
        ' likewise requires the inherent-risk level to exist, and only its colour is selected.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The inner cast to plain decimal (scale 0) rounds each area's average to a whole number,
        ' and the overall average is rounded through decimal(10,2) and decimal(10,0), as in the
        ' scenario and category totals. Example: areas averaging 3 and 4 give 3.5, rounded to 4.
        Dim sql As String = " SELECT VALORFINAL.valorRiesgoInherente,valorRiesgoResidual,VALORFINAL.valorProteccion" & _
                            " FROM " & _
                            " (" & _
                            "  SELECT  Cast(avg(cast(PromedioRI as decimal(10,2))) as decimal(10,0))  as valorRiesgoInherente    " & _
                            "  ,      " & _
                            "  Cast(avg(cast(PromedioPE as decimal(10,2))) as decimal(10,0))  as valorProteccion    " & _
                            "  FROM    " & _
                            "  (    " & _
                            "  	SELECT idArea,nombreArea,Cast(avg(Cast(ValorRiesgoinherente as decimal)) as decimal)  as promedioRI,Cast(avg(Cast(ValorProteccion as decimal)) as decimal) as promedioPE     " & _
                            "  	FROM    " & _
                            "  	(    " & _
                            "  		SELECT ValoresPEyRI.*,RiesgoResidual.valorriesgoresidual,     " & _
                            "  		(CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual,nivelriesgo.colorNivel AS colorNivelRR      " & _
                            "  		FROM       " & _
                            "  		(       " & _
                            "  		   SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea,       " & _
                            "  		   a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion,    " & _
                            "  		   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,     " & _
                            "  		   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,   " & _
                            "  			nr1.colorNivel as colorNivel      " & _
                            "  			FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,       " & _
                            "  			EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,       " & _
                            "  			RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,    " & _
                            "  			ProtExistenteRiesgoResidualEmpresa pee,   " & _
                            "  			DescripcionModificada dri,  " & _
                            "  			DescripcionModificada dpe, DescripcionModificada drr      " & _
                            "  			,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p      " & _
                            "  			WHERE eao.idEstudio = @idEstudio    " & _
                            "  			AND eao.idArea = ao.idArea    " & _
                            "  			AND eao.idEstudioArea = eaa.idEstudioArea    " & _
                            "  			AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza        " & _
                            "  			AND ea.idAmenaza = a.idAmenaza   " & _
                            "  			AND ea.seleccion=1    " & _
                            "  			AND ea.idRiesgoInherente = ri.idRiesgo    " & _
                            "  			AND ri.idRiesgo = rie.idRiesgo    " & _
                            "  			AND rie.idDescripcion = dri.idDescripcion    " & _
                            "  			AND rie.idEmpresa = ea.idEmpresa     " & _
                            "  			AND ea.idProteccionEmpresa = pee.idProteccionEmpresa     " & _
                            "  			AND pee.idProteccion = pe.idProteccion     " & _
                            "  			AND pee.idDescripcionPE = dpe.idDescripcion   " & _
                            "  			AND pee.idDescripcionRR = drr.idDescripcion    " & _
                            "  			AND pee.idEmpresa = ea.idEmpresa   " & _
                            "  			AND p.idNivel = nr2.idNivel  " & _
                            "  			AND ri.idNivel = nr1.idNivel    " & _
                            "  			AND pe.idProteccion = p.idProteccion   " & _
                            "  		 ) as ValoresPEyRI   " & _
                            "   		INNER JOIN dbo.RiesgoResidual ON   " & _
                            "  					 RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente     " & _
                            "   		  and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion    " & _
                            "   		INNER JOIN descripcionmodificada ON     " & _
                            "   				   RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
                            "   		INNER JOIN nivelriesgo ON  " & _
                            "   					 RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
                            "   	) AS ValoresPEyRIyRR    " & _
                            "		GROUP BY idArea,nombreArea    " & _
                            "	  ) AS PromediosPEyRIyRR  " & _
                            ") as VALORFINAL  " & _
                            " INNER JOIN dbo.RiesgoResidual ON    " & _
                            "   				 RiesgoResidual.valorriesgoinherente = VALORFINAL.valorriesgoinherente     " & _
                            "   				 and RiesgoResidual.valorproteccion=VALORFINAL.valorproteccion   " & _
                            " INNER JOIN descripcionmodificada ON    " & _
                            "   				 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion    " & _
                            " INNER JOIN nivelriesgo ON      " & _
                            "   				 RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                            "   "

        ' When the study has no area-linked selected threats, the averages are NULL and the final
        ' join leaves this DataSet without rows.
        Dim ds As New DataSet

        ' @idEstudio is compared only with eao.idEstudio; area membership, not
        ' EstudioAmenaza.idEstudio, decides which threats are counted.
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Returns one row per area of the study: area id and name, the rounded averages as int, the
    ''' residual value, a 'value - text' label, the text alone and its colour. An area whose rounded
    ''' pair has no RiesgoResidual row is dropped rather than returned with blanks. Example: an area
    ''' with threats at 2, 3 and 3 averages 2.666667, which casts to decimal as 3, and the pair (3,
    ''' rounded protection) is then looked up.
    ''' </summary>
    Public Function ConsolidadoProteccionExistentePorDependencia(ByVal idEstudio As Integer, Optional ByVal idArea As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The casts to int leave the values unchanged because the averages are already whole
        ' decimals. The four '' columns give this result the same Hallazgo, RiesgoInherente,
        ' colorNivel and proteccionExistente columns as the scenario and category versions, always
        ' with empty values.
        Dim sql As String = "  " & _
                            "  SELECT PromediosPEyRIyRR.idArea,PromediosPEyRIyRR.nombreArea " & _
                            " ,cast(PromedioRI as int) as valorRiesgoInherente " & _
                            " ,cast(PromedioPE as int) as valorProteccion " & _
                            " ,RiesgoResidual.valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual " & _
                            " , descripcionModificada.texto AS TextoriesgoResidual " & _
                            " ,nivelriesgo.colorNivel AS colorNivelRR,  '' as Hallazgo,'' as RiesgoInherente,'' as colorNivel,'' as proteccionExistente " & _
                            " FROM  " & _
                            " (  " & _
                            " 	SELECT idArea,nombreArea,Cast(avg(Cast(ValorRiesgoinherente as decimal)) as decimal)  as promedioRI,Cast(avg(Cast(ValorProteccion as decimal)) as decimal) as promedioPE  " & _
                            " 	FROM  " & _
                            " 	( " & _
                            " 		SELECT ValoresPEyRI.*,RiesgoResidual.valorriesgoresidual,   " & _
                            " 		(CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual,nivelriesgo.colorNivel AS colorNivelRR   " & _
                            " 		FROM   " & _
                            " 		(   " & _
                            " 		   SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea,   " & _
                            " 		   a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion,  " & _
                            " 		   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,   " & _
                            " 		   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente," & _
                            " 			 nr1.colorNivel as colorNivel  " & _
                            " 		   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,   " & _
                            " 		   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,   " & _
                            " 		   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,  " & _
                            " 		   ProtExistenteRiesgoResidualEmpresa pee, " & _
                            " 		   DescripcionModificada dri, " & _
                            " 		   DescripcionModificada dpe, DescripcionModificada drr  " & _
                            " 			   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p  " & _
                            " 		   WHERE eao.idEstudio = @idEstudio" & _
                            " 			 AND eao.idArea = ao.idArea  " & _
                            " 		   AND eao.idEstudioArea = eaa.idEstudioArea" & _
                            " 			 AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
                            " 		   AND ea.idAmenaza = a.idAmenaza  " & _
                            " 		   AND ea.seleccion=1  " & _
                            " 		   AND ea.idRiesgoInherente = ri.idRiesgo" & _
                            " 			 AND ri.idRiesgo = rie.idRiesgo  " & _
                            " 		   AND rie.idDescripcion = dri.idDescripcion  " & _
                            " 		   AND rie.idEmpresa = ea.idEmpresa  " & _
                            " 		   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
                            " 		   AND pee.idProteccion = pe.idProteccion  " & _
                            " 		   AND pee.idDescripcionPE = dpe.idDescripcion" & _
                            " 			 AND pee.idDescripcionRR = drr.idDescripcion  " & _
                            " 		   AND pee.idEmpresa = ea.idEmpresa  " & _
                            " 		   AND p.idNivel = nr2.idNivel  " & _
                            " 		   AND ri.idNivel = nr1.idNivel    " & _
                            " 			 AND pe.idProteccion = p.idProteccion   " & _
                            " 		 ) as ValoresPEyRI" & _
                            " 		INNER JOIN dbo.RiesgoResidual ON    " & _
                            " 					 RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente   " & _
                            " 		  and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion  " & _
                            " 		INNER JOIN descripcionmodificada ON   " & _
                            " 					 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion " & _
                            " 		INNER JOIN nivelriesgo ON  " & _
                            " 					 RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                            " 	) AS ValoresPEyRIyRR " & _
                            " 	GROUP BY idArea,nombreArea  " & _
                            " ) AS PromediosPEyRIyRR" & _
                            " INNER JOIN dbo.RiesgoResidual ON   " & _
                            " 				 RiesgoResidual.valorriesgoinherente = PromediosPEyRIyRR.promedioRI   " & _
                            " 				 and RiesgoResidual.valorproteccion=PromediosPEyRIyRR.promedioPE  " & _
                            " INNER JOIN descripcionmodificada ON   " & _
                            " 				 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
                            " INNER JOIN nivelriesgo ON   " & _
                            " 				 RiesgoResidual.idNivel = nivelriesgo.idNivel " & _
                            " "

        ' The SQL text ends inside the ON clause of the last nivelriesgo join, so the appended
        ' condition extends that join and removes rows of other areas, which makes it work as a
        ' filter. An empty idArea skips the clause and keeps every area of the study.
        If idArea <> "" Then
            sql += " AND PromediosPEyRIyRR.idArea=@idArea "
        End If

        Dim ds As New DataSet

        ' The array has two elements. @idArea is always supplied, even when it is empty and the
        ' text does not reference it.
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idArea", idArea)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns one row per scenario of the study. Per-scenario averages pass through decimal(10,2)
    ''' and then decimal(10,0), so rounding happens twice. Example: an average of 2.495 becomes 2.50
    ''' and then 3, whereas a single rounding would give 2. The rounded pair is matched against
    ''' RiesgoResidual, and scenarios without a match are left out.
    ''' </summary>
    Public Function ConsolidadoProteccionExistentePorEscenario(ByVal idEstudio As Integer, Optional ByVal idEscenario As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Unlike the area and category versions, this query uses explicit INNER JOINs and reads
        ' protection through eae.idProteccionEmpresa, so the protection attached to the threat
        ' within the scenario is used. The empty-string columns keep the result's column set
        ' aligned with the other consolidated queries.
        Dim sql As String = "    " & _
                            " SELECT PromediosPEyRIyRR.idEscenario,PromediosPEyRIyRR.descripcionEscenario     " & _
                            "  ,cast(PromedioRI as int) as valorRiesgoInherente   " & _
                            "  ,cast(PromedioPE as int) as valorProteccion    " & _
                            "  ,RiesgoResidual.valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual    " & _
                            "  ,descripcionModificada.texto as TextoriesgoResidual   " & _
                            "  ,nivelriesgo.colorNivel AS colorNivelRR ," & _
                            "     '' as Hallazgo,'' as RiesgoInherente,'' as colorNivel,'' as proteccionExistente    " & _
                            "  FROM     " & _
                            "   (   " & _
                            "       SELECT idEscenario,descripcionEscenario,  " & _
                            "       Cast(Cast(avg(ValorRiesgoinherente ) as decimal (10,2) ) as decimal(10,0)) as promedioRI,  " & _
                            "       CAST(Cast(avg(ValorProteccion ) as decimal (10,2) ) as decimal(10,0)) as promedioPE       " & _
                            "   	  FROM       " & _
                            "   		(     " & _
                            "   		  SELECT ee.idEstudioEscenario, e.idEscenario, e.descripcionEscenario,   " & _
                            "   				  a.idAmenaza, a.descripcionAmenaza,   " & _
                            "   				  Cast(ri.valorRiesgoInherente as decimal(10,0)) as valorRiesgoInherente,   " & _
                            "   				  Cast(perr.valorProteccion as decimal(10,0)) as valorProteccion,   " & _
                            "   				 (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,    " & _
                            "   				 (CONVERT(VARCHAR, perr.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,    " & _
                            "   				 dri.texto as TextoriesgoInherente, dpe.texto as textoProteccionExistente,    " & _
                            "   				 nr1.colorNivel as colorNivel  , CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual, '' as opinion ,   " & _
                            "   				 (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual ,   " & _
                            "   				 descripcionModificada.texto as textoRiesgoResidual ,nivelriesgo.colorNivel AS colorNivelRR     " & _
                            "   		   FROM EstudioAmenazaEscenario eae    " & _
                            "   		   INNER JOIN  EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario     " & _
                            "   		   INNER JOIN  Escenario e ON ee.idEscenario = e.idEscenario     " & _
                            "   		   INNER JOIN EstudioAmenaza ea  ON eae.idEstudioAmenaza = ea.idEstudioAmenaza    " & _
                            "   										  AND ea.seleccion = 1   " & _
                            "   		   INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza     " & _
                            "   		   INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo     " & _
                            "   		   INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo     " & _
                            "   												AND rie.idEmpresa = ea.idEmpresa     " & _
                            "   		   INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion    " & _
                            "   		   INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel     " & _
                            "   		   INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON eae.idProteccionEmpresa = perrEmp.idProteccionEmpresa    " & _
                            "   		   INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion    " & _
                            "   		   INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion    " & _
                            "   		   INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel    " & _
                            "   		   INNER JOIN dbo.RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente    " & _
                            "   										AND RiesgoResidual.valorproteccion=perr.valorproteccion    " & _
                            "   		   INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion    " & _
                            "   		   INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel    " & _
                            "   		   WHERE ee.idEstudio = @idEstudio   " & _
                            "   	    ) AS ValoresPEyRIyRR      " & _
                            "   	   GROUP BY idEscenario,descripcionEscenario     " & _
                            "      ) AS PromediosPEyRIyRR     " & _
                            "  INNER JOIN dbo.RiesgoResidual ON        " & _
                            "   				 RiesgoResidual.valorriesgoinherente = PromediosPEyRIyRR.promedioRI       " & _
                            "   				 and RiesgoResidual.valorproteccion=PromediosPEyRIyRR.promedioPE       " & _
                            "  INNER JOIN descripcionmodificada ON       " & _
                            "   				 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion        " & _
                            "  INNER JOIN nivelriesgo ON        " & _
                            "   				 RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
                            " "
        ' The condition is appended after the last join's ON condition, so it keeps only the
        ' requested scenario. An empty string leaves all scenarios of the study.
        If idEscenario <> "" Then
            sql += " AND PromediosPEyRIyRR.idEscenario=@idEscenario "
        End If

        Dim ds As New DataSet

        ' @idEscenario is passed as the string received and is always added, whether or not the
        ' text uses it.
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEscenario", idEscenario)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns one row per risk category of the study. Category averages are cast to plain decimal,
    ''' which is decimal(18,0), so they round to whole numbers; for example, threats at 2 and 3
    ''' average 2.5 and become 3. The optional filter takes an idEstudioCategoria (the
    ''' study-category link id), not an idCategoriaRiesgo, which is why a final join to
    ''' EstudioCategoria is added.
    ''' </summary>
    Public Function ConsolidadoProteccionExistentePorCategoriaRiesgo(ByVal idEstudio As Integer, Optional ByVal idEstudioCategoria As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The closing join to EstudioCategoria maps each category back to its link row for this
        ' study. If a category were linked to the study more than once, its output row would
        ' appear once per link. Categories whose rounded pair has no RiesgoResidual row are
        ' omitted.
        Dim sql As String = "  " & _
                            "  SELECT PromediosPEyRIyRR.idCategoriaRiesgo,PromediosPEyRIyRR.descripcionCategoria " & _
                            " ,cast(PromedioRI as int) as valorRiesgoInherente " & _
                            " ,cast(PromedioPE as int) as valorProteccion " & _
                            " ,RiesgoResidual.valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual " & _
                            " , descripcionModificada.texto as TextoriesgoResidual " & _
                            " ,nivelriesgo.colorNivel AS colorNivelRR,  '' as Hallazgo,'' as RiesgoInherente,'' as colorNivel,'' as proteccionExistente " & _
                            " FROM  " & _
                            " (  " & _
                            " 	SELECT idCategoriaRiesgo,descripcionCategoria,Cast(avg(Cast(ValorRiesgoinherente as decimal)) as decimal)  as promedioRI,Cast(avg(Cast(ValorProteccion as decimal)) as decimal) as promedioPE " & _
                            " 	FROM  " & _
                            " 	( " & _
                            " 	  SELECT ValoresPEyRI.*,RiesgoResidual.valorriesgoresidual, (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual,nivelriesgo.colorNivel AS colorNivelRR    " & _
                            " 	  FROM    " & _
                            " 	  (    " & _
                            " 		SELECT ec.idEstudioCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria,   " & _
                            " 		a.idAmenaza, a.descripcionAmenaza,     " & _
                            " 		ri.valorRiesgoInherente ,valorProteccion,    " & _
                            " 		(CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,    " & _
                            " 		(CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente   " & _
                            " 		FROM EstudioCategoria ec, CategoriaRiesgo cr, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, " & _
                            " 		EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,     " & _
                            " 		RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe, " & _
                            " 		ProtExistenteRiesgoResidualEmpresa pee,     " & _
                            " 		DescripcionModificada dri,     " & _
                            " 		DescripcionModificada dpe, DescripcionModificada drr   " & _
                            " 		WHERE ec.idEstudio = @idEstudio     " & _
                            " 		AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo     " & _
                            " 		AND ec.idEstudioCategoria = rae.idEstudioCategoria   " & _
                            " 		AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza     " & _
                            " 		AND ra.idAmenaza = ea.idAmenaza     " & _
                            " 		AND ea.idAmenaza = a.idAmenaza     " & _
                            " 		AND ea.seleccion=1    " & _
                            " 		AND ea.idRiesgoInherente = ri.idRiesgo     " & _
                            " 		AND ri.idRiesgo = rie.idRiesgo     " & _
                            " 		AND rie.idDescripcion = dri.idDescripcion  " & _
                            " 		AND rie.idEmpresa = ea.idEmpresa     " & _
                            " 		AND ea.idProteccionEmpresa = pee.idProteccionEmpresa     " & _
                            " 		AND pee.idProteccion = pe.idProteccion     " & _
                            " 	    AND pee.idDescripcionPE = dpe.idDescripcion    " & _
                            " 		AND pee.idDescripcionRR = drr.idDescripcion " & _
                            " 		AND pee.idEmpresa = ea.idEmpresa   " & _
                            " 		AND ea.idEstudio=ec.idEstudio  " & _
                            " 	  ) as ValoresPEyRI   " & _
                            " 	  INNER JOIN dbo.RiesgoResidual ON    " & _
                            " 						 RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente   " & _
                            " 						 and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion  " & _
                            " 	  INNER JOIN descripcionmodificada ON   " & _
                            " 						 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion    " & _
                            " 	  INNER JOIN nivelriesgo ON    " & _
                            " 						 RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
                            " 	) AS ValoresPEyRIyRR" & _
                            " 	GROUP BY idCategoriaRiesgo,descripcionCategoria  " & _
                            " ) AS PromediosPEyRIyRR" & _
                            " INNER JOIN dbo.RiesgoResidual ON   " & _
                            " 				 RiesgoResidual.valorriesgoinherente = PromediosPEyRIyRR.promedioRI   " & _
                            " 				 and RiesgoResidual.valorproteccion=PromediosPEyRIyRR.promedioPE  " & _
                            "INNER JOIN descripcionmodificada ON   " & _
                            " 				 RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
                            "INNER JOIN nivelriesgo ON   " & _
                            " 				 RiesgoResidual.idNivel = nivelriesgo.idNivel" & _
                            " INNER JOIN EstudioCategoria ON EstudioCategoria.idCategoriaRiesgo=PromediosPEyRIyRR.idCategoriaRiesgo " & _
                            " AND idEstudio=@idEstudio "
           
        ' The condition is appended to the ON clause of the EstudioCategoria join, so output
        ' narrows to the single link row. An empty string keeps every category of the study.
        If idEstudioCategoria <> "" Then
            sql += " AND EstudioCategoria.idEstudioCategoria=@idEstudioCategoria "
        End If

        Dim ds As New DataSet

        ' The array has two elements: @idEstudio is used twice in the text, and
        ' @idEstudioCategoria is sent even when the clause is not appended.
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Lists each threat of the study that is linked to an area, together with the audit findings
    ''' recorded for that threat under this study and idMenu '040405'. The columns are study, threat
    ''' link, area and finding. A threat with several findings produces one row per finding for each
    ''' area link. Unlike the consolidated queries, this one does not filter on seleccion.
    ''' </summary>
    Public Function AreasConHallazgosAuditoria(ByVal idEstudio As Integer, ByVal idArea As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' isnull(@idArea, ao.idArea) makes a NULL parameter match every area, while a number
        ' matches only that area. The idMenu literal appears both in the join and in the IN
        ' subquery, so the two must change together.
        Dim sql As String = "    " & _
                            "  SELECT ea.idEstudio,eaa.idEstudioAmenaza,ao.idArea,ao.nombreArea,ea.idAmenaza, " & _
                            " ha.idHallazgo,ha.descripcionHallazgo   " & _
                            "  FROM EstudioAmenaza ea   " & _
                            "  INNER JOIN EstudioAmenazaArea eaa ON  eaa.idEstudioAmenaza = ea.idEstudioAmenaza   " & _
                            "  INNER JOIN EstudioArea ear ON  ear.idEstudioArea = eaa.idEstudioArea   " & _
                            "  INNER JOIN AreaOrganizacional ao ON ao.idArea = ear.idArea   " & _
                            "  INNER JOIN HallazgosAuditoria ha ON ha.idAmenaza= ea.idAmenaza" & _
                            " and ha.idEstudio= @idEstudio" & _
                            " and ha.idMenu= '040405' " & _
                            "  WHERE ea.idEstudio = @idEstudio " & _
                            "    AND ao.idArea=isnull(@idArea,ao.idArea) " & _
                            "    AND  ea.idAmenaza= ha.idAmenaza" & _
                            "   AND  ea.idAmenaza IN " & _
                            "    ( " & _
                            "      SELECT idAmenaza  " & _
                            "        FROM HallazgosAuditoria" & _
                            "     WHERE idEstudio = @idEstudio " & _
                            "      AND idMenu='040405' " & _
                            "   ) " & _
                            "    "
        Dim ds As New DataSet

        ' @idArea carries the Integer given, and the database compares it with ao.idArea.
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idArea", idArea)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the threats of the study per scenario, together with findings whose idEscenario and
    ''' idAmenaza both match. The IN subquery keeps only threats that have a finding for this study
    ''' under idMenu '040405'. A threat with several matching findings in a scenario produces one
    ''' row for each.
    ''' </summary>
    Public Function EscenariosConHallazgosAuditoria(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The join to HallazgosAuditoria ties findings by scenario and threat only; the study and
        ' menu restriction reaches them through the threat list in the subquery. isnull lets a
        ' NULL @idEscenario match every scenario.
        Dim sql As String = "    " & _
                            "   SELECT ea.idEstudio,eae.idEstudioAmenaza,ee.idEscenario,e.descripcionEscenario,  " & _
                            " ea.idAmenaza , ha.idHallazgo,ha.descripcionHallazgo    " & _
                            "    FROM EstudioAmenaza ea    " & _
                            "    INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenaza = ea.idEstudioAmenaza     " & _
                            "    INNER JOIN  EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario   " & _
                            "   INNER JOIN Escenario e  ON e.idEscenario = ee.idEscenario       " & _
                            "       INNER JOIN  HallazgosAuditoria ha  ON e.idEscenario= ha.idEscenario   " & _
                            "   AND  ea.idAmenaza= ha.idAmenaza   " & _
                            "   WHERE ea.idEstudio = @idEstudio      " & _
                            "      AND  e.idEscenario=isnull(@idEscenario,e.idEscenario)   " & _
                            "      AND  ea.idAmenaza in     " & _
                            "     (       " & _
                            "      SELECT idAmenaza       " & _
                            "       FROM HallazgosAuditoria " & _
                            "       WHERE idEstudio = @idEstudio       " & _
                            "       AND idMenu='040405' " & _
                            "     ) " & _
                            "   " & _
                            "   "
        Dim ds As New DataSet

        Dim parameters(1) As CmdParameter
        ' @idEstudio is used twice in the text, once for EstudioAmenaza and once inside the
        ' subquery, but one parameter serves both.
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEscenario", idEscenario)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns the findings for one risk category: category id and name, finding id and text, and
    ''' threat id, description and detail. Rows are ordered by category and then threat; this is the
    ''' only query here with an ORDER BY. Category membership comes from RiesgoAmenaza, as in the
    ''' consolidated category queries.
    ''' </summary>
    Public Function CategoriasConHallazgosAuditoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The category is matched with a plain equality on idCategoriaRiesgo, with no isnull
        ' fallback, so a real category id must be passed to get rows. Threats are restricted to
        ' those with a finding for this study under the same idMenu literal as the other findings
        ' queries.
        Dim sql As String = " " & _
                            " SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, " & _
                            " ha.idHallazgo,   " & _
                            " a.idAmenaza, a.descripcionAmenaza, a.detalleAmenaza ,ha.descripcionHallazgo    " & _
                            " FROM EstudioCategoria ec   " & _
                            " INNER JOIN RiesgoAmenazaEstudio rae ON ec.idEstudioCategoria = rae.idEstudioCategoria    " & _
                            " INNER JOIN RiesgoAmenaza ra  ON rae.idRiesgoAmenaza = ra.idRiesgoAmenaza     " & _
                            " INNER JOIN CategoriaRiesgo cr ON ra.idCategoriaRiesgo = cr.idCategoriaRiesgo    " & _
                            " INNER JOIN Amenaza a ON ra.idAmenaza = a.idAmenaza    " & _
                            "  INNER JOIN HallazgosAuditoria ha  ON a.idAmenaza= ha.idAmenaza  " & _
                            " WHERE ec.idEstudio = @idEstudio   " & _
                            " AND cr.idCategoriaRiesgo=@idCategoria  " & _
                            " AND  a.idAmenaza in    " & _
                            "  (     " & _
                            "   SELECT idAmenaza      " & _
                            "    FROM HallazgosAuditoria      " & _
                            "    WHERE idEstudio = @idEstudio       " & _
                            "     AND idMenu='040405'    " & _
                            "   )       " & _
                            " ORDER BY cr.idCategoriaRiesgo, a.idAmenaza  " & _
                            " "
      
        Dim ds As New DataSet

        ' @idCategoria is compared with cr.idCategoriaRiesgo, not with an EstudioCategoria link
        ' id.
        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idCategoria", idCategoria)

        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Looks up the residual-risk value, colour and description text for one inherent/protection
    ''' pair, the same lookup the consolidated queries perform by join. DISTINCT collapses identical
    ''' rows, but different combinations still produce several rows, and an unknown pair returns an
    ''' empty table. The aliases colorNivelRR and RiesgoResidual reuse names from the consolidated
    ''' results; here RiesgoResidual holds the bare text, not the 'value - text' label.
    ''' </summary>
    Public Function valoresYColoresRiesgoResidual(ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = " " & _
                            "  SELECT DISTINCT valorRiesgoResidual,colorNivel as colorNivelRR,texto as RiesgoResidual " & _
                            " FROM RiesgoResidual " & _
                            " INNER JOIN NivelRiesgo ON RiesgoResidual.idNivel= NivelRiesgo.idNivel " & _
                            " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion=RiesgoResidual.idDescripcionRR " & _
                            " WHERE ValorRiesgoInherente = @valorRiesgoInherente " & _
                            " AND ValorProteccion=@valorProteccion "
        

        Dim ds As New DataSet

        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@valorRiesgoInherente ", valorRiesgoInherente)
        parameters(1) = New CmdParameter("@valorProteccion", valorProteccion)

        ' The DataSet is filled by ExecuteQuery and returned unchanged, so the caller reads the
        ' residual columns from it.
        db.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

#End Region
End Class
End Namespace
