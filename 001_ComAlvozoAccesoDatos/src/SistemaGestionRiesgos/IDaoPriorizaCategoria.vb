' Declares storage of DsCalificacion rows and DsDelphy sets for a study; each save and the delete
' go through the caller's IDataBase, and the reads use the study id alone or together with a
' study-category id.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoPriorizaCategoria
        Function GuardarCalificacionChurman(ByVal filaCalificacion As DsCalificacion.TblCalificacionRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Returns an untyped DataSet, so its columns are read by name, unlike the typed
        ''' DsCalificacion reads.
        ''' </summary>
        Function ConsultarPuntajeChurman(ByVal idEstudio As Integer) As DataSet
        Sub EliminarCalificacionChurman(ByVal calificacion As DsCalificacion, ByVal db As IDataBase)
        Function ConsultarCalificacionChurmanPoridEstudio(ByVal idEstudio As Integer) As DsCalificacion
        Function ConsultarTotalChurmanPorIdEstudioAndPorIdEstudioCategoria(ByVal idEstudio As Integer, ByVal idEstudioCategoria As Integer) As DsCalificacion
        Function GuardarDelphy(ByVal delphy As DsDelphy, ByVal db As IDataBase) As Integer
        Function ConsultarDelphy(ByVal idEstudio As Integer) As DsDelphy
    End Interface
End Namespace
