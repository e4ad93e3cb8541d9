Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for threat frequencies, exchanged as DsFrecuenciaOcurrencia rather than a dataset
    ''' named after the interface. GuardarFrecuenciaAmenaza returns an Integer and runs on the
    ''' caller's IDataBase.
    ''' </summary>
    Public Interface IDaoFrecuenciaAmenaza

        Function ConsultarFrecuenciaAmenazaPoridFrecuencia(ByVal idFrecuencia As Integer) As DsFrecuenciaOcurrencia
        Function ConsultarFrecuenciaAmenazaPoridEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaOcurrencia
        ''' <summary>
        ''' The frequency is passed as a String and matched within one company.
        ''' </summary>
        Function ConsultarFrecuenciaAmenazaPoridEmpresaAndFrecuencia(ByVal idEmpresa As Integer, ByVal frecuencia As String) As DsFrecuenciaOcurrencia
        Function GuardarFrecuenciaAmenaza(ByVal frecuencia As DsFrecuenciaOcurrencia, ByVal db As IDataBase) As Integer

    End Interface
End Namespace
