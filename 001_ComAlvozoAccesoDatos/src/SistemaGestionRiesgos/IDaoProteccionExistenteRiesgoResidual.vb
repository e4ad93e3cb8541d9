' Declares reads of DsProteccionRiesgo data for a company, keyed by a percentage, an Integer
' value, or level and protection ids, along with three per-study report queries that return
' untyped DataSets and one save through the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos

    Public Interface IDaoProteccionExistenteRiesgoResidual
        ''' <summary>
        ''' Takes the percentage as Double and no company id, while
        ''' ConsultarIdProteccionEmpresaPorPorcentajePE and
        ''' ConsultarValorAndSignificadoPEPorPorcentaje take it as Decimal along with a company id.
        ''' </summary>
        Function ConsultarDatosPorPorcentajePE(ByVal porcentajePE As Double, ByVal db As IDataBase) As DsProteccionRiesgo
        Function ConsultarDatosDeProteccionExistenteAndRiesgoResidual(ByVal idEmpresa As Integer) As DsProteccionRiesgo
        Function ConsultarSignificadoPEAndRR(ByVal idNivel As Integer, ByVal idProteccion As Integer, ByVal idEmpresa As Integer, ByVal db As IDataBase) As DsProteccionRiesgo
        Function ConsultarIdProteccionEmpresaPorPorcentajePE(ByVal proteccionExistente As Decimal, ByVal idEmpresa As Integer) As DsProteccionRiesgo
        ''' <summary>
        ''' Returns only the Integer id for the same company-and-value pair that
        ''' ConsultarDatosDeProteccion returns as a full set.
        ''' </summary>
        Function ConsultarIdentificadorDeProteccion(ByVal idEmpresa As Integer, ByVal valorProteccion As Integer) As Integer
        Function ConsultarDatosDeProteccion(ByVal idEmpresa As Integer, ByVal valorProteccion As Integer) As DsProteccionRiesgo
        Function ReporteProteccionExistenteCatetoriaRiesgoAmenaza(ByVal IdEstudio As Integer) As DataSet
        Function ReporteProteccionExistentePorAreaOrganizacionalYAmenaza(ByVal IdEstudio As Integer) As DataSet
        Function ReporteProteccionExistentePorEscenarioAmenaza(ByVal IdEstudio As Integer) As DataSet
        Function ConsultarValorAndSignificadoPEPorPorcentaje(ByVal proteccionExistente As Decimal, _
                                                             ByVal idEmpresa As Integer) As DsProteccionRiesgo
        Sub GuardarProteccionExistenteRiesgoResidual(ByVal proteccion As DsProteccionRiesgo, ByVal db As IDataBase)

    End Interface
End Namespace
