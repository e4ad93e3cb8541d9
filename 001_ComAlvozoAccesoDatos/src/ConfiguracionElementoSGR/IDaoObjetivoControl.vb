Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for control objectives as DsObjetivoControl, found by objective id, company,
    ''' description or code. GuardarObjetivoControl returns an Integer.
    ''' </summary>
    Public Interface IDaoObjetivoControl

        Function ConsultarObjetivoControlPoridObjetivo(ByVal idObjetivo As Integer) As DsObjetivoControl
        Function ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(ByVal idEmpresa As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl
        Function ConsultarObjetivoControlPoridEmpresa(ByVal idEmpresa As Integer) As DsObjetivoControl
        Function ConsultarObjetivoControlPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsObjetivoControl
        Function GuardarObjetivoControl(ByVal objetivo As DsObjetivoControl, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Neither this Integer read nor ActualizarUsuarioParaEliminacionDeObjetivo takes an
        ''' IDataBase, so neither can be grouped into the transaction passed to
        ''' EliminarObjetivoControl.
        ''' </summary>
        Function ContarObjetivoControlEnEscenarioObjetivo(ByVal id As Integer) As Integer
        Sub ActualizarUsuarioParaEliminacionDeObjetivo(ByVal id As Integer, ByVal idUsuario As Integer)
        Sub EliminarObjetivoControl(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
