' Declares the data operations on DsFrecuenciaAplicacionControl records, looked up by company id,
' record id, text name, numeric value, or a study-threat and control pair; only
' GuardarFrecuenciaAplicacionControl, EliminarFrecuenciaAplicacion and
' ConsultarFrecuenciaAplicacionControlPorAmenaza take an IDataBase from the caller, so only those
' three can run on a database object the caller already holds.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoFrecuenciaAplicacionControl
        Function ConsultarFrecuenciaAplicacionControlPorEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl
        Sub GuardarFrecuenciaAplicacionControl(ByVal frecuenciaAplicacion As DsFrecuenciaAplicacionControl, ByVal db As IDataBase)
        ''' <summary>
        ''' Unlike the other lookups here, it returns an untyped DataSet, so callers reach its
        ''' tables and columns by name instead of through typed rows.
        ''' </summary>
        Function ConsultarFrecuenciaAplicacionControlPorIdFrecuencia(ByVal idFrecuenciaAplicacion As Integer) As DataSet
        Sub EliminarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' Takes the same record id as EliminarFrecuenciaAplicacion but returns an Integer count
        ''' rather than rows.
        ''' </summary>
        Function ContarFrecuenciaOcurrenciaControlEnEstudioAmenazaControl(ByVal idFrecuenciaAplicacion As Integer) As Integer
        Function ConsultarFrecuenciaAplicacionPorNombreFrecuenciaAndidEmpresa(ByVal idEmpresa As Integer, ByVal nombreFrecuencia As String) As DsFrecuenciaAplicacionControl
        Function ConsultarFrecuenciaAplicacionControlPorAmenaza(ByVal idEstudioAmenaza As Integer, _
                                                                ByVal idControl As Integer, _
                                                                ByVal db As IDataBase) As DsFrecuenciaAplicacionControl
        Function ConsultarDatosFrecuenciaAplicacionControlPorIdEmpresaAndValorFrecuencia(ByVal idEmpresa As Integer, _
                                                                                         ByVal valorFrecuencia As Integer) As DsFrecuenciaAplicacionControl
        ''' <summary>
        ''' Returns a single Integer for a company rather than a set;
        ''' ConsultarDatosFrecuenciaAplicacionControlPorIdEmpresaAndValorFrecuencia takes an Integer
        ''' value of this kind together with the company id.
        ''' </summary>
        Function ConsultarUltimoValorDeFrecuenciaAlmacenadoEnBD(ByVal idEmpresa As Integer) As Integer

        Function ConsultarFrecuenciaAplicacionControlPorEmpresaConfiguracion(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl
    End Interface
End Namespace
