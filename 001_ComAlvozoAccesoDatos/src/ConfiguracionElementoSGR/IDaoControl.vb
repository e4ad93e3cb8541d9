Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for controls as DsControl, found by control id, company, description or code.
    ''' GuardarControl returns an Integer, and GuardarControl and EliminarControl run on the
    ''' caller's IDataBase.
    ''' </summary>
    Public Interface IDaoControl

        Function ConsultarControlPoridControl(ByVal idControl As Integer) As DsControl
        Function ConsultarControlPoridEmpresa(ByVal idEmpresa As Integer) As DsControl
        Function ConsultarControlPoridControlAndidEmpresa(ByVal idControl As Integer, ByVal idEmpresa As Integer) As DsControl
        Function ConsultarControlPoridEmpresaAnddescripcionControl(ByVal idEmpresa As Integer, ByVal descripcionControl As String) As DsControl
        Function ConsultarControlPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsControl
        Function GuardarControl(ByVal control As DsControl, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one control id. Neither this member nor
        ''' ActualizarUsuarioParaEliminacionDeControl takes an IDataBase, so neither can share the
        ''' transaction passed to EliminarControl.
        ''' </summary>
        Function ContarControlEnEstudioAmenazaControl(ByVal id As Integer) As Integer
        Sub ActualizarUsuarioParaEliminacionDeControl(ByVal id As Integer, ByVal idUsuario As Integer)
        Sub EliminarControl(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
