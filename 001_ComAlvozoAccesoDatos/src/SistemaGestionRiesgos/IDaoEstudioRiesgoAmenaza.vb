Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioRiesgoAmenaza

        ''' <summary>
        ''' None of the reads take an IDataBase; only the insert, the delete and
        ''' ContarAmenazaEnRiesgoAmenazaEstudio take the caller's one.
        ''' </summary>
        Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio
        Function InsertarRiesgoAmenazaEstudio(ByVal fila As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow, ByVal db As IDataBase) As Integer
        Sub EliminarRiesgoAmenazaEstudio(ByVal idRiesgoAmenazaEstudio As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' A count by idAmenaza and idEstudio that takes an IDataBase, so it can run on the same
        ''' database object as the insert and delete.
        ''' </summary>
        Function ContarAmenazaEnRiesgoAmenazaEstudio(ByVal idAmenaza As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase) As Integer
        Function ConsultarRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarNivelRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarDatosCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Returns DsRangoPerdidaEstudio; its idNivel appears again on
        ''' ConsultarAmenazasPorRangoPerdidaAndCategoria, which adds an idRango.
        ''' </summary>
        Function ConsultarDistribucionAmenazasEnRangosDePerdida(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        ''' <summary>
        ''' Two loaders return the same dataset type: this one is keyed by idRiesgoAmenazaEstudio
        ''' and the next by idEstudioCategoria.
        ''' </summary>
        Function CargarIdentificadoresDeEstudioAndCategoriaRiesgo(ByVal idRiesgoAmenazaEstudio As Integer) As DsRiesgoAmenazaEstudio
        Function CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarAmenazasPorRangoPerdidaAndCategoria(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio

    End Interface
End Namespace
