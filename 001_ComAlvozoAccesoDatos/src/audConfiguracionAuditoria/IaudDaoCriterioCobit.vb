Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
''' <summary>
''' Lookups return either the typed DsCriterioCobit and DsPreguntaCobit datasets or a plain DataSet,
''' and every Guardar, Agregar, Quitar and Actualiza member returns an Integer.
''' </summary>
Public Interface IaudDaoCriterioCobit
    ''' <summary>
    ''' The criterion id is a String in the lookups but an Integer in EliminarCriterioCobit. No
    ''' method here takes an IDataBase.
    ''' </summary>
    Function ConsultarCriterioCobitPorId(ByVal idEmpresa As Integer, ByVal IdCriterioCobit As String) As DsCriterioCobit
    ''' <summary>
    ''' Takes the same Integer idEmpresa and String criterion id pair as ConsultarCriterioCobitPorId
    ''' and returns the same DsCriterioCobit type.
    ''' </summary>
    Function ConsultarCriterioCobitPoridEmpresa(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
    ''' <summary>
    ''' Takes a whole DsCriterioCobit and returns an Integer.
    ''' </summary>
    Function GuardarCriterioCobit(ByVal CriterioCobit As DsCriterioCobit) As Integer
    Sub EliminarCriterioCobit(ByVal IdCriterioCobit As Integer)
    ''' <summary>
    ''' The question and criterion ids are Strings and idEmpresa is an Integer; the result is an
    ''' untyped DataSet.
    ''' </summary>
    Function ConsultarPreguntaCobit(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As DataSet
    ''' <summary>
    ''' idEmpresa is a String here, not an Integer.
    ''' </summary>
    Function ConsultarRespuestaPoridEmpresa(ByVal idEmpresa As String) As DsPreguntaCobit
    Function GuardarPreguntaCobit(ByVal Pregunta As DsPreguntaCobit) As Integer
    ''' <summary>
    ''' The question id is an Integer here but a String in ConsultarPreguntaCobit and
    ''' ConsultarRespuestaCobit.
    ''' </summary>
    Sub EliminarPreguntaCobit(ByVal idPregunta As Integer)
    ''' <summary>
    ''' Returns DsPreguntaCobit for a String question id, the same typed dataset as
    ''' ConsultarRespuestaPoridEmpresa.
    ''' </summary>
    Function ConsultarRespuestaCobit(ByVal IdPregunta As String) As Com.Alvozo.LogicaNegocio.DsPreguntaCobit
    Function ConsultarPesoRespuestaCobit(ByVal IdRespuesta As String) As DataSet
    Function ConsultarCaracteristicaPorSeleccionar(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
    ''' <summary>
    ''' idCriterioEstudio is Optional here, while CriterioElegido requires it.
    ''' </summary>
    Function ConsultarCaracteristicaSeleccionada(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idCriterioEstudio As String = "") As DataSet
    Function ConsultarCaracteristicaSinPregunta(ByVal idEstudio As Integer) As DataSet
    ''' <summary>
    ''' idCriterio is Optional, so a caller may pass only company and study.
    ''' </summary>
    Function CriterioElegible(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idCriterio As String = "") As DataSet
    Function CriterioElegido(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As String) As DataSet
    Function AgregarCaracteristicaEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterio As Integer) As Integer
    ''' <summary>
    ''' Agregar takes an idCriterio, while Quitar takes an idCriterioEstudio.
    ''' </summary>
    Function QuitarCaracteristicaEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As Integer) As Integer
    ''' <summary>
    ''' A question id is paired with a company, study and idCriterioEstudio, while
    ''' QuitarCriterioEstudio needs only idCuestionarioCriterio.
    ''' </summary>
    Function AgregarCriterioEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As Integer, ByVal idPregunta As Integer) As Integer
    Function QuitarCriterioEstudio(ByVal idCuestionarioCriterio As Integer) As Integer
    Function ListaChequeoVacio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
    ''' <summary>
    ''' Has the same company and study signature as ListaChequeoVacio.
    ''' </summary>
    Function ListaChequeoDiligenciado(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
    Function Cuestionario(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As String) As DataSet
    ''' <summary>
    ''' Takes the idCuestionarioCriterio that QuitarCriterioEstudio also takes, with an Integer
    ''' answer id and a comment String.
    ''' </summary>
    Function ActualizaCuestionario(ByVal idRespuesta As Integer, ByVal Comentario As String, ByVal idCuestionarioCriterio As Integer) As Integer
    ''' <summary>
    ''' idEstudio is a String in this member and the three below it, but an Integer in the members
    ''' above.
    ''' </summary>
    Function PreguntaSinRespuesta(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet
    Function ResultadoEvaluacion(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet
    Function ConclusionResultado(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet
    Function AgregarConclusion(ByVal idCriterioEstudio As Integer, ByVal Conclusion As String) As Integer
    ''' <summary>
    ''' idCriterioEstudio is a String here but an Integer in AgregarConclusion.
    ''' </summary>
    Function ConsultarConclusion(ByVal idCriterioEstudio As String) As DataSet
    Function InformeAuditoria(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet
End Interface
End Namespace
