Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for risk models as DsModRiesgo, read by ModRiesgo id, by modality name and company,
    ''' or by company and code. Save and delete take an IDataBase.
    ''' </summary>
    Public Interface IDaoModeloRiesgo

        Function ConsultarModeloRiesgoPoridModRiesgo(ByVal idModRiesgo As Integer) As DsModRiesgo
        Function ConsultarModeloRiesgoPornombreModalidadAndidEmpresa(ByVal nombreModalidad As String, ByVal idEmpresa As Integer) As DsModRiesgo
        Function ConsultarModeloRiesgoPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsModRiesgo
        ''' <summary>
        ''' Takes no parameters and returns DsModelo, a different dataset type from the other reads
        ''' here.
        ''' </summary>
        Function ConsultarModelos() As DsModelo
        Function GuardarModeloRiesgo(ByVal modeloRiesgo As DsModRiesgo, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one model id, read without an IDataBase.
        ''' </summary>
        Function ContarModeloRiesgoEnCategoriaRiesgo(ByVal id As Integer) As Integer
        Sub EliminarModeloRiesgo(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
