' Declares the data-access contract for risk factors. It covers the factors themselves, their
' links to sectors and audit types, their per-class links and their answers. Results come back as
' the typed datasets imported from the business-logic namespace. Queries are mostly scoped by
' company, sector or audit type and fiscal year, all passed as integers. Some writes take an
' IDataBase from the caller, so the caller chooses the database object they run on and can pass
' the same one to several calls; the other writes take none.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoFactorRiesgo


        ''' <summary>
        ''' Takes the company before the sector, while the sector queries below take the sector
        ''' before the company. All of these are plain integers, so swapped arguments compile
        ''' without any error.
        ''' </summary>
        Function ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo
        Sub EliminarFactorRiesgoSector(ByVal fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow)
        ''' <summary>
        ''' Unlike EliminarFactorRiesgoSector, returns an Integer; neither of the two takes an
        ''' IDataBase.
        ''' </summary>
        Function InsertarFactorRiesgoSector(ByVal fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow) As Integer
        Function ConsultarFactoresRiesgoPorSectorSeleccion(ByVal idSector As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoSector
        Function ConsultarFactoresRiesgoPorSector(ByVal idSector As Int32, ByVal idEmpresa As Int32, ByVal AnnoFiscal As Int32) As DsFactorRiesgoSector
        Function ReporteFactoresRiesgoPorSector(ByVal idSector As Int32, ByVal idEmpresa As Int32, ByVal AnnoFiscal As Int32) As DsFactorRiesgo
        ''' <summary>
        ''' Declares no return type, so its result is typed Object. The caller supplies the
        ''' IDataBase the write uses, as in GuardarPonderacionFactorSector.
        ''' </summary>
        Function GuardarPonderacionFactor(ByVal fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, ByVal db As IDataBase)
        Function GuardarPonderacionFactorSector(ByVal fila As DsFactorRiesgoSector.TblFactorRiesgoSectorRow, ByVal db As IDataBase)
        Function ConsultarFactoresRiesgoPorTipoAuditoria(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoTipoAuditoria
        Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoTipoAuditoria
        Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoProcesoAuditado
        Function ConsultarFactoresRiesgoPorEmpresa(ByVal idEmpresa As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoPorTipoAuditoriaClase(ByVal idTipoAuditoria As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoPorSectorClase(ByVal idsector As Int32) As DsFactorRiesgo
        ''' <summary>
        ''' Parameter order differs from its sector twin: audit type, fiscal year, then company
        ''' here, but company, sector, then fiscal year in
        ''' ConsultarFactoresRiesgoPorSectorClaseElegibles.
        ''' </summary>
        Function ConsultarFactoresRiesgoPorTipoAuditoriaClaseElegibles(ByVal idTipoAuditoria As Int32, ByVal annoFiscal As Int32, ByVal idEmpresa As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoPorSectorClaseElegibles(ByVal idEmpresa As Int32, ByVal idsector As Int32, ByVal annofiscal As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoPorEmpresaInterna(ByVal idEmpresa As Integer) As DsFactorRiesgo
        ''' <summary>
        ''' Despite the Empresa in its name, it takes an audit type and a fiscal year and no company
        ''' id.
        ''' </summary>
        Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(ByVal idTipoAuditoria As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoQueTienenRespestaPorSector(ByVal idSector As Int32) As DsFactorRiesgo
        Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgo
        Function BuscarFactorRiesgoPorIdentificador(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer) As DsFactorRiesgo
        Function BuscarFactorRiesgoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As DsFactorRiesgo
        Sub EliminarFactorRiesgo(ByVal idFactorRiesgo As Integer)
        Function ConsultarFactorRiesgoSectorPorId(ByVal idFactorRiesgo As Int32, ByVal idSector As Int32, ByVal annoFiscal As Int32, ByVal idEmpresa As Int32) As DsFactorRiesgoSector
        ''' <summary>
        ''' Returns an untyped DataSet, while ConsultarFactorRiesgoSectorPorId, with the same four
        ''' ids, returns DsFactorRiesgoSector.
        ''' </summary>
        Function ConsultarFactorRiesgoSectorPorIdySector(ByVal idFactorRiesgo As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Function ConsultarFactorRiesgoPorId(ByVal idFactorRiesgo As Int32) As DsFactorRiesgo
        Function ConsultarFactorPorDescripcionAndEmpresaValidarNombre(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As DsFactorRiesgo
        ''' <summary>
        ''' Takes the whole DsFactorRiesgo rather than a single row, plus the caller's IDataBase,
        ''' and returns an Integer.
        ''' </summary>
        Function GuardarFactorRiesgo(ByVal factorRiesgo As DsFactorRiesgo, ByVal db As IDataBase) As Integer
        Function InsertarFactorRiesgoTipoAuditoria(ByVal fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' This delete and the two below it take the same row type and a caller-supplied IDataBase,
        ''' so a caller can run all three against one database object.
        ''' </summary>
        Sub EliminarFactorRiesgoTipoAuditoria(ByVal fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, ByVal db As IDataBase)
        Sub EliminarImpactoFactorRiesgo(ByVal fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, ByVal db As IDataBase)
        Sub EliminarrespuestasFactorRiesgoporAnnoEmpresa(ByVal fila As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow, ByVal db As IDataBase)
        ''' <summary>
        ''' Takes bare ids instead of a row and takes no IDataBase.
        ''' </summary>
        Sub EliminarFactorRiesgoporEmpresayTipoAuditoria(ByVal idEmpresa As Integer, ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer)
        ''' <summary>
        ''' Like InsertarFactorSectorClase, declares no return type, so the result is typed Object.
        ''' </summary>
        Function InsertarFactorTipoAuditoriaClase(ByVal idfactorRiesgo As Int32, ByVal idTipoAuditoria As Int32)
        Function InsertarFactorSectorClase(ByVal idfactorRiesgo As Int32, ByVal idSector As Int32)
        Sub EliminarFactorRiesgoTipoauditoriaclase(idFactorRiesgo As Integer, idSector As Integer)
        Sub EliminarFactorRiesgoSectorClase(idFactorRiesgo As Integer, idSector As Integer)
        Sub EliminarRespuestasFactorRiesgo(idFactorRiesgo As Integer)
    End Interface
End Namespace
