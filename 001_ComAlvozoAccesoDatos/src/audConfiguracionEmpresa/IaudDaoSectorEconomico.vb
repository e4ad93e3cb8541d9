' Declares reads of DsSectorEconomico sets by id, by company or across all rows, a save, a lookup
' by name, and two planning reads by company and fiscal year.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
Public Interface IaudDaoSectorEconomico
    Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico
    Function ConsultarSectorEconomico() As DsSectorEconomico
    ''' <summary>
    ''' Returns the typed data table directly rather than the whole set.
    ''' </summary>
    Function ObtenerSectorEPorNombre(ByVal nombre As String) As DsSectorEconomico.TblSectorEconomicoDataTable
    ''' <summary>
    ''' No As clause, so it returns Object; it is the only member here that takes the caller's
    ''' IDataBase.
    ''' </summary>
    Function GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase)
    Function ConsultarSectoresEconomicosAuditadosPorEmpresa(ByVal idEmpresa As Integer) As DsSectorEconomico
    Function ConsultarSectorPlaneacionExternasPrograma(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico
    Function ConsultarSectorPlaneacionExternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico
End Interface
End Namespace
