' Declares data access for the weights that link risk factors to categories, in two families. The
' sector-based calls use DsFactorRiesgoCategoria rows. The Internas calls use
' DsFactorRiesgoCategoriaProceso rows scoped by audit type. Apart from
' ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria, which names its company
' parameter empresa, every call takes a fiscal year and an auditing-company id. The existence
' checks and the save and update calls each return an Int32.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoFactorRiesgoCategoria

        Function ConsultarPesoCategoriaPorSector(ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As DsFactorRiesgoCategoria


        ''' <summary>
        ''' Only the Internas save, update and existence check take a caller-supplied IDataBase; the
        ''' sector variants take none.
        ''' </summary>
        Function GuardarRelacionFactorRiesgoCategoriaInternas(ByVal asignacionPesos As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow, ByVal db As IDataBase, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        Function ActualizarRelacionFactorRiesgoCategoriaInternas(ByVal asignacionPesos As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow, ByVal db As IDataBase, ByVal annoFiscal As Int32, ByVal idEmpresa As Int32) As Int32
        Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Int32, ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso
        Function ConsultarExistenciaRelacionFactorRiesgoCategoriaInternas(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Int32, ByVal db As IDataBase, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32

        Function ConsultarExistenciaRelacionFactorRiesgoCategoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        Function GuardarRelacionFactorRiesgoCategoria(ByVal asignacionPesos As DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        Function ActualizarRelacionFactorRiesgoCategoria(ByVal asignacionPesos As DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        ''' <summary>
        ''' Takes the exposure as a Decimal, keyed by an existing factor-category link id rather
        ''' than by separate factor and category ids.
        ''' </summary>
        Function GuardarImpactoFactorEnCategoria(ByVal idFactorRiesgoCategoria As Int32, ByVal expoRiesgo As Decimal, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        ''' <summary>
        ''' Despite the Consultar in its name, it returns an Int32 rather than a dataset.
        ''' </summary>
        Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoAndModelo(ByVal idCategoriaRiesgo As Int32, ByVal idFactorRiesgo As Int32, ByVal idModRiesgo As Int32, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        ''' <summary>
        ''' The optional factor and category ids are strings that default to an empty string, so
        ''' callers may leave them out.
        ''' </summary>
        Function ConsultarPesoCategoriaPorTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, Optional ByVal idFactor As String = "", Optional ByVal idCategoria As String = "") As LogicaNegocio.DsFactorRiesgoCategoriaProceso
    End Interface

End Namespace
