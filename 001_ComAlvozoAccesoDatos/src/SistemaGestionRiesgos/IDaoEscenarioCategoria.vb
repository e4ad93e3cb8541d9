Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Scenario-category links, built the same way as the scenario-area links but with a study
    ''' category in place of an area. Reads are keyed by the study-scenario and study-category pair.
    ''' </summary>
    Public Interface IDaoEscenarioCategoria

        ''' <summary>
        ''' Returns an untyped DataSet covering one whole study, unlike the typed per-pair reads
        ''' below.
        ''' </summary>
        Function ReporteRelacionEscenariosCategoriasRiesgo(ByVal idEstudio As Integer) As DataSet
        Function ConsultarAmenazasEnEscenarioAndCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria
        Function ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria
        ''' <summary>
        ''' Save, update and delete take the caller's IDataBase, so several of them can go through
        ''' one database object. Delete is by the link id, not by the pair.
        ''' </summary>
        Function GuardarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria, ByVal db As IDataBase) As Integer
        Function ActualizarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria, ByVal db As IDataBase) As Integer
        Sub EliminarEscenarioCategoria(ByVal idEscenarioCategoria As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
