Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Links between study scenarios and objectives. Reports and lookups stand alone, while insert,
    ''' count and delete take a caller-supplied IDataBase.
    ''' </summary>
    Public Interface IDaoEscenarioObjetivoEstudio

        ''' <summary>
        ''' Returns an untyped DataSet scoped by both company and study.
        ''' </summary>
        Function ReporteEscenariosObjetivosControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        ''' <summary>
        ''' Here idEstudioEscenario is a String, unlike every other member of this interface, so the
        ''' caller passes the id as text.
        ''' </summary>
        Function AmenazaSinControlObjetivo(ByVal idEstudio As Integer, ByVal idEstudioEscenario As String) As DataSet
        Function ConsultarRelacionEscenarioObjetivoYNoEstudio(ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivo
        Function ConsultarObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio
        Function ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEscenarioObjetivoEstudio
        ''' <summary>
        ''' Inserts one typed row rather than a dataset and returns an Integer.
        ''' </summary>
        Function InsertarEscenarioObjetivoEstudio(ByVal fila As DsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudioRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Shares the delete's IDataBase parameter, so a caller can count the threats tied to a
        ''' link and then delete it on the same database object.
        ''' </summary>
        Function ContarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer, ByVal db As IDataBase) As Integer
        Sub EliminarEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer, ByVal db As IDataBase)
        Function ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio
        ''' <summary>
        ''' Returns a DsControl rather than a scenario-objective dataset, keyed by the link id.
        ''' </summary>
        Function ConsultarControlesRelacionadosConObjetivos(ByVal idEscenarioObjetivoEstudio As Integer) As DsControl

    End Interface
End Namespace
