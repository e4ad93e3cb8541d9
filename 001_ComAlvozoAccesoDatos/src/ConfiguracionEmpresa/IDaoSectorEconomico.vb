' Declares access to economic sectors: load by id, list all, look up by name as a typed table, and
' save through the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>SectorEconomico</c>
    Public Interface IDaoSectorEconomico

        Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico

        Function ConsultarSectorEconomico() As DsSectorEconomico

        Function ObtenerSectorEPorNombre(ByVal nombre As String) As DsSectorEconomico.TblSectorEconomicoDataTable

        Function GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase)

    End Interface
End Namespace
