Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioRiesgoAmenaza

        Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio

    End Interface
End Namespace
