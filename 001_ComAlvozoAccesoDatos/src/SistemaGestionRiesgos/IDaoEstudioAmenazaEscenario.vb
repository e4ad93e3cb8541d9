Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Contract over DsEstudioAmenazaEscenario whose parameters are all Integer ids, typed rows or
    ''' an IDataBase. Every write (both updates, the insert and the delete) takes a caller-supplied
    ''' IDataBase, and most reads take none.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaEscenario

        Function ContarIdEstudioAmenazaEnEstudioAmenazaEscenario(ByVal idEstudioAmenaza As Integer) As Integer
        ''' <summary>
        ''' Unlike most reads, this one and the ConDb read below take an IDataBase, so they can be
        ''' called with the same database object the write members receive.
        ''' </summary>
        Function ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
        Sub ActualizarCamposDeEvaluacionPE(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' This member and the next return an untyped DataSet, not one of the typed datasets the
        ''' other reads return.
        ''' </summary>
        Function EscenarioSinAmenaza(ByVal idEstudio As Integer) As DataSet
        Function AreaOrganizacionalSinAmenaza(ByVal idEstudio As Integer) As DataSet
        Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Same arguments as the previous member plus the caller's IDataBase, and the same
        ''' DsEstudioAmenazaEscenario result.
        ''' </summary>
        Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Takes one typed TblEstudioAmenazaEscenarioRow rather than loose values, and returns an
        ''' Integer.
        ''' </summary>
        Function InsertarEstudioAmenazaEscenario(ByVal fila As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase)
        Function ConsultarEscenariosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario
        Function ConsultarRiesgoInherentePorEscenario(ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario
        Function ConsultarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario
        Function ConsultarNivelRiesgoInherentePorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario
        Function CargarIdentificadoresDeEstudioAndEscenario(ByVal idEstudioAmenazaEscenario As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Returns DsRangoPerdidaEstudio rather than DsEstudioAmenazaEscenario; its idNivel
        ''' argument appears again on the next member, which adds an idRango.
        ''' </summary>
        Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasPorRangoPerdidaAndEscenario(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario
        Function ConsultarAmenazasPorEscenarioConSeleccion(ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Takes a row from a different typed dataset, DsEvaluacionProteccionOfrecida, together
        ''' with the Integer id and the caller's IDataBase.
        ''' </summary>
        Sub ActualizarEvaluacionProteccionOfrecida(ByVal idEstudioAmenazaEscenario As Integer, ByVal evaluacion As DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow, ByVal db As IDataBase)

    End Interface
End Namespace
