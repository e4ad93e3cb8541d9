Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaVulnerabilidad

        ''' <summary>
        ''' The two writes take the caller's IDataBase, while the three reads below take none and
        ''' all pair idEstudioAmenaza with idEmpresa.
        ''' </summary>
        Function InsertarEstudioAmenazaVulnerabilidad(ByVal fila As DsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidadRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaVulnerabilidad(ByVal idEstudioAmenazaVulnerabilidad As Integer, ByVal db As IDataBase)
        Function ConsultarVulnerabilidadesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaVulnerabilidad
        ''' <summary>
        ''' Same pair of ids as the plain read plus one extra argument: an Integer id here, and a
        ''' String description in the next member.
        ''' </summary>
        Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idVulnerabilidad As Integer) As DsEstudioAmenazaVulnerabilidad
        Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsEstudioAmenazaVulnerabilidad

    End Interface
End Namespace
