Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Treatment alternatives per study threat: counts, insert, delete and a lookup returning
    ''' DsEstudioAmenazaAlternativa.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaAlternativa

        Function ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer) As Integer
        ''' <summary>
        ''' Counts one threat-and-alternative pair on the caller's IDataBase, so a check and the
        ''' following insert can use one database object.
        ''' </summary>
        Function ContarAlternativaEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAlternativa As Integer, ByVal db As IDataBase) As Integer
        Function InsertarEstudioAmenazaAlternativa(ByVal fila As DsEstudioAmenazaAlternativa.TblEstudioAmenazaAlternativaRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Deletes by the threat id and alternative id pair rather than by a link id, unlike most
        ''' deletes in these interfaces.
        ''' </summary>
        Sub EliminarEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer, ByVal idAlternativa As Integer, ByVal db As IDataBase)
        Function ConsultarAlternativasTratamientoPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaAlternativa

    End Interface
End Namespace
