' Declares data access for geographic zones, returning DsZonaGeografica datasets by company, zone
' id, name or code, plus an Integer count keyed on the zone id. Only the save and delete members
' take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>ZonaGeografica</c>
    Public Interface IDaoZonaGeografica

        Function ConsultarZonaGeograficasPoridEmpresa(ByVal idEmpresa As Integer) As DsZonaGeografica

        Function ConsultarZonaGeograficasPoridZona(ByVal IdZona As Integer) As DsZonaGeografica

        Function GuardarZonaGeografica(ByVal zonaGeografica As DsZonaGeografica, ByVal db As IDataBase) As Integer

        ''' <summary>
        ''' The name match is scoped by company id, so the same zone name can be looked up
        ''' separately for each company.
        ''' </summary>
        Function ConsultarZonaGeograficasPoridEmpresaAndnombreZona(ByVal idEmpresa As Integer, ByVal nombreZona As String) As DsZonaGeografica

        Function ContarZonaGeograficaEnOficina(ByVal id As Integer) As Integer

        Sub EliminarZonaGeografica(ByVal id As Integer, ByVal db As IDataBase)

        Function ConsultarZonaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsZonaGeografica

    End Interface
End Namespace
