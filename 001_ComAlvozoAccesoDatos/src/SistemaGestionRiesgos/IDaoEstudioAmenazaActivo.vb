Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Assets linked to a study threat. The count stands alone, insert and delete use the caller's
    ''' IDataBase, and the three lookups share the threat and company id pair.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaActivo

        Function ContarIdEstudioAmenazaEnEstudioAmenazaActivo(ByVal idEstudioAmenaza As Integer) As Integer
        ''' <summary>
        ''' Inserts one typed row and returns an Integer. Delete takes the link id.
        ''' </summary>
        Function InsertarEstudioAmenazaActivo(ByVal fila As DsEstudioAmenazaActivo.TblEstudioAmenazaActivoRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaActivo(ByVal idEstudioAmenazaActivo As Integer, ByVal db As IDataBase)
        Function ConsultarActivosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaActivo
        ''' <summary>
        ''' Search variants add either an asset id or a description String to the shared pair.
        ''' </summary>
        Function ConsultarActivoAmenazaParaBusquedaPorIdActivo(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idActivo As Integer) As DsEstudioAmenazaActivo
        Function ConsultarActivosAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsEstudioAmenazaActivo

    End Interface
End Namespace
