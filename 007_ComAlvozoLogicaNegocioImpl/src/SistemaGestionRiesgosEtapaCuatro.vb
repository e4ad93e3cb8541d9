Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos

''' <summary>
''' Etapa cuatro del sistema de gestión de riesgos: evaluación de la protección que ofrecen los
''' controles a las amenazas del estudio.
''' </summary>
Public Class SistemaGestionRiesgosEtapaCuatro
    Implements ISistemaGestionRiesgosEtapaCuatro

#Region "FRECUENCIA DE APLICACION DE CONTROLES"
    ''' <summary>
    ''' Lists the company's application frequencies as the DAO returns them.
    ''' </summary>
    Public Function ConsultarFrecuenciaAplicacionControlPorEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarFrecuenciaAplicacionControlPorEmpresa
        Dim dao As IDaoFrecuenciaAplicacionControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAplicacionControl), IDaoFrecuenciaAplicacionControl)
        Return dao.ConsultarFrecuenciaAplicacionControlPorEmpresa(idEmpresa)
    End Function

    Public Function CargarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer) As DsFrecuenciaAplicacionControl Implements ISistemaGestionRiesgosEtapaCuatro.CargarFrecuenciaAplicacion
        Dim dao As IDaoFrecuenciaAplicacionControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAplicacionControl), IDaoFrecuenciaAplicacionControl)
        Dim frecuencia As New DsFrecuenciaAplicacionControl
        ' Only the first table of the DAO result is merged into a fresh typed dataset. The caller
        ' gets the rows found for that id in the frequency table, or an empty table when there is
        ' no match.
        frecuencia.TblFrecuenciaAplicacionControl.Merge(dao.ConsultarFrecuenciaAplicacionControlPorIdFrecuencia(idFrecuenciaAplicacion).Tables(0))
        Return frecuencia
    End Function

    ''' <summary>
    ''' Un nombre de frecuencia repetido en la empresa se rechaza, salvo que sea el de la misma
    ''' frecuencia que se está modificando.
    ''' </summary>
    Public Sub GuardarFrecuenciaAplicacion(ByVal frecuenciaAplicacion As DsFrecuenciaAplicacionControl) Implements ISistemaGestionRiesgosEtapaCuatro.GuardarFrecuenciaAplicacion
        Dim dao As IDaoFrecuenciaAplicacionControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAplicacionControl), IDaoFrecuenciaAplicacionControl)
        ' Only the first row is checked, and its idEmpresa and nombreFrecuencia drive the
        ' duplicate lookup. The whole dataset is still handed to the DAO save.
        Dim fila As DsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControlRow = frecuenciaAplicacion.TblFrecuenciaAplicacionControl(0)
        ' The DAO takes the company id first and the name second, the reverse of the order in its
        ' method name.
        Dim encontradas As DsFrecuenciaAplicacionControl = dao.ConsultarFrecuenciaAplicacionPorNombreFrecuenciaAndidEmpresa(fila.idEmpresa, fila.nombreFrecuencia)
        If encontradas.TblFrecuenciaAplicacionControl.Count > 0 Then
            Dim idFrecuencia As Integer = 0
            ' A new frequency has a null key, which is compared as 0.
            If Not fila.IsidFrecuenciaAplicacionNull Then idFrecuencia = fila.idFrecuenciaAplicacion
            ' Only the first match is compared. Renaming frequency 4 to a name that only frequency
            ' 4 has passes. A new frequency (key 0) named like existing frequency 4 is rejected,
            ' because 4 <> 0.
            If encontradas.TblFrecuenciaAplicacionControl(0).idFrecuenciaAplicacion <> idFrecuencia Then
                Dim elError As New ErrorLogicaNegocio()
                Dim elException As New ExceptionLogicaNegocio()
                ' The repeated name fills the resource message's placeholder.
                elError.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorFrecuenciaAplicacionRepetida, fila.nombreFrecuencia)
                elException.agregarError(elError)
                Throw elException
            End If
        End If

        ' Validation has already passed, so the connection is only taken for a save that will
        ' actually be attempted.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' Saves and commits; on any exception it rolls back and rethrows, and Close always
            ' runs in Finally.
            db.BeginTran()
            dao.GuardarFrecuenciaAplicacionControl(frecuenciaAplicacion, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Una frecuencia que ya usan controles de amenazas del estudio no se elimina.
    ''' </summary>
    Public Sub EliminarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer) Implements ISistemaGestionRiesgosEtapaCuatro.EliminarFrecuenciaAplicacion
        Dim dao As IDaoFrecuenciaAplicacionControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAplicacionControl), IDaoFrecuenciaAplicacionControl)
        ' Counts uses of the frequency in threat-control records. Any count above 0 blocks the
        ' delete before a transaction is opened.
        If dao.ContarFrecuenciaOcurrenciaControlEnEstudioAmenazaControl(idFrecuenciaAplicacion) > 0 Then
            Dim elError As New ErrorLogicaNegocio()
            Dim elException As New ExceptionLogicaNegocio()
            ' Unlike the save check, this message receives the numeric id rather than a name.
            elError.Descripcion = String.Format(My.Resources.DescripcionErrores.FrecuenciaAplicacionlExistenteEnEstudioAmenazaControl, idFrecuenciaAplicacion)
            elException.agregarError(elError)
            Throw elException
        End If

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' Deletes and commits, or rolls back and rethrows; the connection is closed either
            ' way.
            db.BeginTran()
            dao.EliminarFrecuenciaAplicacion(idFrecuenciaAplicacion, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "IDENTIFICAR CONTROLES NECESARIOS"
    Public Sub GuardarNoHayControl(ByVal idEstudioAmenaza As Integer, ByVal estudioAmenazaControl As DsEstudioAmenazaControl) Implements ISistemaGestionRiesgosEtapaCuatro.GuardarNoHayControl
        ' Delegates to GestorEstudioAmenaza with both the threat id and the control dataset;
        ' nothing else is done here.
        GestorEstudioAmenaza.getInstance.GuardarNoHayControl(idEstudioAmenaza, estudioAmenazaControl)
    End Sub
#End Region

#Region "EVALUAR PROTECCION OFRECIDA"
    Public Function ConsultarEscenariosDeEstudioParaEvaluacionProteccionOfrecida(ByVal idEstudio As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarEscenariosDeEstudioParaEvaluacionProteccionOfrecida
        ' The base list is the study's scenarios past stage three, taken from the shared scenario
        ' manager.
        Dim escenarios As DsEstudioEscenario = GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        ' terminado: cada amenaza elegida del escenario tiene evaluada su protección
        escenarios.TblEstudioEscenario.Columns.Add("terminado", GetType(Boolean))
        ' Each scenario row triggers its own threat query, so the cost grows with the number of
        ' scenarios.
        For Each fila As DsEstudioEscenario.TblEstudioEscenarioRow In escenarios.TblEstudioEscenario
            ' For a scenario whose threats are marked True, False and True, Select returns one row
            ' and terminado is False. A scenario with no threats, or with only True or null
            ' values, gets True, since the filter never matches nulls.
            fila("terminado") = ConsultarAmenazasPorEscenarioConSeleccion(fila.idEstudioEscenario).TblEstudioAmenazaEscenario.Select("seleccionado = false").Length = 0
        Next
        Return escenarios
    End Function

    Public Function ConsultarAmenazasPorEscenarioConSeleccion(ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarAmenazasPorEscenarioConSeleccion
        ' Returns the threats of one scenario with their seleccionado flag, which the terminado
        ' check above counts.
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        Return dao.ConsultarAmenazasPorEscenarioConSeleccion(idEstudioEscenario)
    End Function

    Public Function ConsultarEvaluacionAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarEvaluacionAmenaza
        ' Gets the rows for this threat in this scenario through the shared manager.
        Dim evaluacion As DsEstudioAmenazaEscenario = GestorEstudioAmenazaEscenario.getInstance.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(idEstudioAmenaza, idEstudioEscenario)
        ' la amenaza tiene evaluación cuando ya se le calculó la protección existente
        For Each fila As DataRow In evaluacion.TblEstudioAmenazaEscenario.Select("idProteccionEmpresa IS NULL")
            ' The loop walks the array returned by Select, so deleting rows does not disturb the
            ' iteration.
            fila.Delete()
        Next
        ' AcceptChanges removes the deleted rows and marks the rest unchanged, so the caller gets
        ' only evaluated rows and no pending changes. If none were evaluated, the table is empty.
        evaluacion.AcceptChanges()
        Return evaluacion
    End Function

    Public Function ConsultarCostoControles() As DsEficiencia.TblCostoDataTable Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarCostoControles
        ' Only the cost table of the DAO's efficiency dataset is returned.
        Dim dao As IDaoEficiencia = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEficiencia), IDaoEficiencia)
        Return dao.ConsultarCostoControles().TblCosto
    End Function

    Public Function ConsultarBeneficioControles() As DsEficiencia.TblBeneficioDataTable Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarBeneficioControles
        ' Only the benefit table of the efficiency dataset is returned.
        Dim dao As IDaoEficiencia = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEficiencia), IDaoEficiencia)
        Return dao.ConsultarBeneficioControles().TblBeneficio
    End Function

    Public Function ConsultarRelacionBeneficioCosto(ByVal idBeneficio As Integer, ByVal idCosto As Integer) As DsEficiencia Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarRelacionBeneficioCosto
        ' Returns the full efficiency dataset for one benefit and cost pair, as the DAO builds it.
        Dim dao As IDaoEficiencia = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEficiencia), IDaoEficiencia)
        Return dao.ConsultarRelacionBeneficioCosto(idBeneficio, idCosto)
    End Function

    Public Function ConsultarControlesEscenarioPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioEscenarioAmenazaControl Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarControlesEscenarioPorIdEstudioAmenaza
        ' Reads through the same scenario-control DAO that GuardarProteccionOfrecidaAmenaza uses
        ' to rewrite the links.
        Dim dao As IDaoEstudioEscenarioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenarioAmenazaControl), IDaoEstudioEscenarioAmenazaControl)
        Return dao.ConsultarControlesEscenarioPorIdEstudioAmenaza(idEstudioAmenaza, idEstudioEscenario)
    End Function

    Public Function ConsultarSiAmenazaTieneControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarSiAmenazaTieneControl
        ' Delegates to GestorEstudioAmenaza.
        Return GestorEstudioAmenaza.getInstance.ConsultarSiAmenazaTieneControl(idEstudioAmenaza)
    End Function

    Public Function ConsultarControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarControlesPorIdEstudioAmenaza
        ' Delegates to GestorEstudioAmenazaControl.
        Return GestorEstudioAmenazaControl.getInstance.ConsultarControlesPorIdEstudioAmenaza(idEstudioAmenaza)
    End Function

    Public Function ConsultarExistenciaAmenazaEnEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarExistenciaAmenazaEnEstudioAmenazaControl
        ' Delegates to GestorEstudioAmenazaControl.
        Return GestorEstudioAmenazaControl.getInstance.ConsultarExistenciaAmenazaEnEstudioAmenazaControl(idEstudioAmenaza)
    End Function

    ''' <summary>
    ''' Guarda en una transacción la evaluación de la amenaza en el escenario: reemplaza los
    ''' controles aplicados en él por los marcados, con su frecuencia de aplicación, y deja en la
    ''' amenaza la protección existente y si tiene control. Los datos comunes se leen de la primera
    ''' fila.
    ''' </summary>
    Public Sub GuardarProteccionOfrecidaAmenaza(ByVal evaluacionProteccionOfrecida As DsEvaluacionProteccionOfrecida) Implements ISistemaGestionRiesgosEtapaCuatro.GuardarProteccionOfrecidaAmenaza
        ' Four DAOs are resolved up front, and every write below shares one db and one
        ' transaction.
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoAmenazaEscenario As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        Dim daoControlEscenario As IDaoEstudioEscenarioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenarioAmenazaControl), IDaoEstudioEscenarioAmenazaControl)
        Dim daoProteccion As IDaoProteccionExistenteRiesgoResidual = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual), IDaoProteccionExistenteRiesgoResidual)
        ' The first row supplies the values common to the whole evaluation: threat, scenario,
        ' tieneControl and the fields later written to the threat. An empty table throws here,
        ' before the transaction starts.
        Dim evaluacion As DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow = evaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecida(0)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' Everything from here to CommitTran is one transaction, so a failure at any step
            ' undoes the earlier deletes and inserts.
            db.BeginTran()
            ' Read with db so it runs on the open transaction. At least one row must exist;
            ' otherwise index 0 throws and the transaction is rolled back.
            Dim amenazaEscenario As DsEstudioAmenazaEscenario = daoAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(evaluacion.idEstudioAmenaza, evaluacion.idEstudioEscenario, db)
            Dim idEstudioAmenazaEscenario As Integer = amenazaEscenario.TblEstudioAmenazaEscenario(0).idEstudioAmenazaEscenario
            ' Clearing every control link first gives replace behaviour: controls left unmarked
            ' are simply not inserted again.
            daoControlEscenario.EliminarRelacionAmenazaControlEnEscenario(idEstudioAmenazaEscenario, db)
            For Each fila As DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow In evaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecida
                ' Here a null seleccion counts as not selected, unlike the null-as-selected rule
                ' in the gestor saves.
                If Not fila.IsseleccionNull AndAlso fila.seleccion Then
                    ' Each marked control is linked with the frequency chosen on its own row.
                    daoControlEscenario.InsertarControlEnEscenario(idEstudioAmenazaEscenario, fila.idControl, fila.idFrecuenciaAplicacion, db)
                End If
            Next
            ' The evaluation is written once before protection is computed, so the re-read below,
            ' on the same transaction, reflects this update.
            daoAmenazaEscenario.ActualizarEvaluacionProteccionOfrecida(idEstudioAmenazaEscenario, evaluacion, db)
            ' protección: 5 sin controles; con controles, 4 menos los criterios cumplidos (los tres cumplidos dan 1)
            Dim evaluada As DataRow = daoAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(evaluacion.idEstudioAmenaza, evaluacion.idEstudioEscenario, db).TblEstudioAmenazaEscenario(0)
            Dim valorProteccion As Integer = 5
            ' With controls, criterio1 True, criterio2 False and criterio3 True give 4 - 2 = 2.
            ' Without controls the criteria are not read, and the value stays 5.
            If evaluacion.tieneControl Then
                valorProteccion = 4
                For Each criterio As String In New String() {"criterio1", "criterio2", "criterio3"}
                    If CBool(evaluada(criterio)) Then valorProteccion -= 1
                Next
            End If
            ' Turns the 1 to 5 value into the company's protection identifier, using idEmpresa
            ' from the scenario row read first, and stores it on the evaluation row.
            evaluacion.idProteccionEmpresa = daoProteccion.ConsultarIdentificadorDeProteccion(amenazaEscenario.TblEstudioAmenazaEscenario(0).idEmpresa, valorProteccion)
            ' The second write saves the evaluation again, now carrying idProteccionEmpresa.
            daoAmenazaEscenario.ActualizarEvaluacionProteccionOfrecida(idEstudioAmenazaEscenario, evaluacion, db)
            ' The threat record is updated from the same evaluation row.
            daoEstudioAmenaza.ActualizarProteccionExistenteAndRiesgoResidualEstudioAmenaza(evaluacion, db)
            ' Stores on the threat whether a control applies, taken from the first row's
            ' tieneControl.
            daoEstudioAmenaza.ActualizarHayControl(evaluacion.idEstudioAmenaza, evaluacion.tieneControl, db)
            ' Commits only after every step above has succeeded.
            db.CommitTran()
        Catch ex As Exception
            ' Any failure rolls back the whole evaluation and rethrows, and Close runs in Finally.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "RELACION CONTROLES - OBJETIVOS DE CONTROL"
    ''' <summary>
    ''' Escenarios del estudio para relacionar controles con objetivos.
    ''' </summary>
    Public Function ConsultarEscenariosPorIdEstudioParaRelacionControlObjetivo(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal actualizarEstado As Boolean) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarEscenariosPorIdEstudioParaRelacionControlObjetivo
        ' Returns the same stage-three-onward scenario list that the protection evaluation uses,
        ' without adding the terminado column.
        Return GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
    End Function

    Public Function ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarPEyRRDeObjetivosPorIdEstudioEscenario
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        ' Passes the study-scenario key straight to the objectives DAO.
        Return dao.ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(idEstudioEscenario)
    End Function

    Public Function ConsultarControlesRelacionadosConObjetivos(ByVal idEscenarioObjetivoEstudio As Integer) As DsControl Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarControlesRelacionadosConObjetivos
        ' Returns the controls linked to one scenario objective, from the same DAO.
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        Return dao.ConsultarControlesRelacionadosConObjetivos(idEscenarioObjetivoEstudio)
    End Function
#End Region

#Region "SAPE"
    Public Function ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas
        ' Delegates to GestorEstudioCategoriaRiesgo.
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(idEstudio)
    End Function

    Public Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE
        ' The inherent-risk value and the protection value together identify one grid cell, and
        ' GestorEstudioAmenaza does the filtering.
        Return GestorEstudioAmenaza.getInstance.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(idEstudioCategoria, valorRiesgoInherente, valorProteccion)
    End Function
#End Region

#Region "EJECUTAR SEGUIMIENTO"
    Public Function ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(ByVal idAccionTratamiento As Integer) As DsAccionTratamiento Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento
        Dim dao As IDaoAccionTratamiento = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAccionTratamiento), IDaoAccionTratamiento)
        ' Passes the id straight through to the treatment-action DAO.
        Return dao.ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(idAccionTratamiento)
    End Function

    Public Function ConsultarAmenazaEnEjecutarSeguimiento(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarAmenazaEnEjecutarSeguimiento
        Dim dao As IDaoPlanManejoRiesgo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPlanManejoRiesgo), IDaoPlanManejoRiesgo)
        ' Reads through the risk-plan DAO by the plan-threat key.
        Return dao.ConsultarAmenazaEnEjecutarSeguimiento(idPlanMejoramientoAmenaza)
    End Function

    Public Function ConsultarDatosPlanMejoramientoAmenaza(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza Implements ISistemaGestionRiesgosEtapaCuatro.ConsultarDatosPlanMejoramientoAmenaza
        Dim dao As IDaoPlanManejoRiesgo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPlanManejoRiesgo), IDaoPlanManejoRiesgo)
        ' Uses the same DAO and key as the method above, with a different query.
        Return dao.ConsultarDatosPlanMejoramientoAmenaza(idPlanMejoramientoAmenaza)
    End Function
#End Region

End Class
