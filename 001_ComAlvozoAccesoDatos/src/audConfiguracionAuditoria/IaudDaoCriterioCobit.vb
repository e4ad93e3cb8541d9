Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoCriterioCobit
    ''' <summary>
    ''' The criterion id is a String in the lookups but an Integer in EliminarCriterioCobit. No
    ''' method here takes an IDataBase.
    ''' </summary>
    Function ConsultarCriterioCobitPorId(ByVal idEmpresa As Integer, ByVal IdCriterioCobit As String) As DsCriterioCobit
    Function ConsultarCriterioCobitPoridEmpresa(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
    Function GuardarCriterioCobit(ByVal CriterioCobit As DsCriterioCobit) As Integer
    Sub EliminarCriterioCobit(ByVal IdCriterioCobit As Integer)
    Function ConsultarPreguntaCobit(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As DataSet
    ''' <summary>
    ''' idEmpresa is a String here, not an Integer.
    ''' </summary>
    Function ConsultarRespuestaPoridEmpresa(ByVal idEmpresa As String) As DsPreguntaCobit
    Function GuardarPreguntaCobit(ByVal Pregunta As DsPreguntaCobit) As Integer
    Sub EliminarPreguntaCobit(ByVal idPregunta As Integer)
End Interface
End Namespace
