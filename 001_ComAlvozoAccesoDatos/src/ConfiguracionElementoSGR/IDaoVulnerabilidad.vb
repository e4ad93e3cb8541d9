Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for vulnerabilities as DsVulnerabilidad, read by id, company, description or code.
    ''' GuardarVulnerabilidad returns an Integer and takes an IDataBase, as does
    ''' EliminarVulnerabilidad.
    ''' </summary>
    Public Interface IDaoVulnerabilidad

        Function GuardarVulnerabilidad(ByVal vulnerabilidad As DsVulnerabilidad, ByVal db As IDataBase) As Integer
        Function ConsultarVulnerabilidadesPoridEmpresa(ByVal idEmpresa As Integer) As DsVulnerabilidad
        Function ConsultarVulnerabilidadPoridVulnerabilidad(ByVal idVulnerabilidad As Integer) As DsVulnerabilidad
        Function ConsultarVulnerabilidadPoridVulnerabilidadAndPoridEmpresa(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As DsVulnerabilidad
        ''' <summary>
        ''' This member and the next take the same company id and description and return the same
        ''' type. Only the name tells them apart.
        ''' </summary>
        Function ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidad(ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsVulnerabilidad
        Function ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidadValidarNombre(ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsVulnerabilidad
        Function ConsultarVulnerabilidadPoridEmpresaAndcodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsVulnerabilidad
        ''' <summary>
        ''' Integer result for one vulnerability id, read without the IDataBase that
        ''' EliminarVulnerabilidad uses.
        ''' </summary>
        Function ContarVulnerabilidadEnEstudioAmenazaVulnerabilidad(ByVal id As Integer) As Integer
        Sub EliminarVulnerabilidad(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
