Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaObjetivo

        ''' <summary>
        ''' Takes two ids but returns DsEstudioAmenazaEscenario, not the DsEstudioAmenazaObjetivo
        ''' the other read returns.
        ''' </summary>
        Function ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(ByVal idEstudioEscenario As Integer, ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaEscenario
        Function ConsultarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaObjetivo
        ''' <summary>
        ''' Both writes take the caller's IDataBase; the insert takes a typed row and returns an
        ''' Integer, and the delete takes an Integer id.
        ''' </summary>
        Function InsertarEstudioAmenazaObjetivo(ByVal fila As DsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivoRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaObjetivo(ByVal idEstudioAmenazaObjetivo As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
