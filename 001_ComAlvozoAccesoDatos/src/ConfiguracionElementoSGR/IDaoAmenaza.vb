Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for threat records as DsAmenaza, read by threat id, company, description or code.
    ''' Three Contar members each return an Integer for one threat id without an IDataBase. Only
    ''' GuardarAmenaza and EliminarAmenaza take one.
    ''' </summary>
    Public Interface IDaoAmenaza

        Function ConsultarAmenazaPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenaza
        Function ConsultarAmenazaPoridEmpresa(ByVal idEmpresa As Integer) As DsAmenaza
        Function ConsultarAmenazaPoridAmenazaAndidEmpresa(ByVal idAmenaza As Integer, ByVal idEmpresa As Integer) As DsAmenaza
        Function ConsultarAmenazaPoridEmpresaAnddescripcionAmenaza(ByVal idEmpresa As Integer, ByVal descripcionAmenaza As String) As DsAmenaza
        Function ConsultarAmenazaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAmenaza
        Function ContarAmenazaEnEstudioAmenaza(ByVal id As Integer) As Integer
        Function ContarAmenazaEnRiesgoAmenaza(ByVal id As Integer) As Integer
        Function ContarAmenazaEnAmenazaControl(ByVal id As Integer) As Integer
        ''' <summary>
        ''' Takes a threat id and a user id but no IDataBase, so it cannot be passed the transaction
        ''' opened for EliminarAmenaza. These signatures do not group the two writes.
        ''' </summary>
        Sub ActualizarUsuarioParaEliminacionDeAmenaza(ByVal id As Integer, ByVal idUsuario As Integer)
        Function GuardarAmenaza(ByVal amenaza As DsAmenaza, ByVal db As IDataBase) As Integer
        Sub EliminarAmenaza(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
