Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioArea

        Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea
        ''' <summary>
        ''' idArea is a String here, although every other id in this contract is an Integer.
        ''' </summary>
        Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer, ByVal idArea As String) As DsEstudioArea
        Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea
        ''' <summary>
        ''' Only the insert and the delete take the caller's IDataBase.
        ''' </summary>
        Function InsertarEstudioArea(ByVal estudioArea As DsEstudioArea.TblEstudioAreaRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioArea(ByVal idEstudioArea As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' These two reads return DsEstudioAmenaza, not DsEstudioArea; the second adds Integer
        ''' probability and impact values to the same idEstudioArea.
        ''' </summary>
        Function ConsultarAmenazasPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasPorIdEstudioAreaAndValorProbabilidadAndValorImpacto(ByVal idEstudioArea As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza

    End Interface
End Namespace
