Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Namespace audGestorConfiguracion
    ''' <summary>
    ''' Sectores economicos de las empresas auditadas
    ''' </summary>
    Public Class audGestorSectorEconomico
        ''' <summary>
        ''' The single shared instance, created lazily by getInstance.
        ''' </summary>
        Private Shared instance As audGestorSectorEconomico = Nothing
        ''' <summary>
        ''' The constructor is private so that all access goes through getInstance.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorSectorEconomico
            ' Creates the instance only on the first call; later calls get the same object.
            If IsNothing(instance) Then
                instance = New audGestorSectorEconomico
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Returns every sector with no filter, as the DAO supplies them.
        ''' </summary>
        Public Function ConsultarSectorEconomico() As DsSectorEconomico
            Dim daoSector As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            Return daoSector.ConsultarSectorEconomico()
        End Function

        ''' <summary>
        ''' Loads one sector by its id through the DAO.
        ''' </summary>
        Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico
            Dim daoSector As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            Return daoSector.CargarSectorEconomico(idSectorE)
        End Function

        ''' <summary>
        ''' Guarda el sector economico; no puede haber dos sectores con el mismo nombre
        ''' </summary>
        Public Sub GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico)
            Dim daoSector As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            ' The name lookup takes only the name of the first row, so the name must be unique
            ' across all sectors, not per company.
            Dim sectores As DsSectorEconomico.TblSectorEconomicoDataTable = daoSector.ObtenerSectorEPorNombre(sectorE.TblSectorEconomico(0).nombreSector)
            ' A match blocks the save only when it belongs to another sector. Re-saving sector 3
            ' with its own name "B" passes, while a new or different sector using "B" throws.
            If sectores.Count > 0 AndAlso sectores(0).idSector <> sectorE.TblSectorEconomico(0).idSector Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorSectorERepetidoPorNombre1, sectorE.TblSectorEconomico(0).nombreSector)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            ' The transaction starts only after the name check passes.
            Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                database.BeginTran()
                daoSector.GuardarSectorEconomico(sectorE, database)
                database.CommitTran()
            Catch ex As Exception
                ' Any failure in the save undoes the transaction before the exception is raised
                ' again to the caller.
                database.RollbackTran()
                Throw ex
            Finally
                ' Closes the connection whether the commit happened or not.
                database.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Consulta los sectores de las empresas que audita la empresa
        ''' </summary>
        Public Function ConsultarSectoresEconomicosAuditadosPorEmpresa(ByVal idEmpresa As Integer) As DsSectorEconomico
            Dim daoSector As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            Return daoSector.ConsultarSectoresEconomicosAuditadosPorEmpresa(idEmpresa)
        End Function

        ''' <summary>
        ''' Consulta las empresas auditadas de un sector por la entidad en el año fiscal
        ''' </summary>
        Public Function ConsultarEmpresasAuditadasPorEntidadAndSector(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
            ' This query uses the DAO for candidate audit work, not the sector DAO, and also
            ' filters by fiscal year.
            Dim daoTrabajoCandidato As AccesoDatos.audPlaneacionAuditoria.IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Return daoTrabajoCandidato.ConsultarEmpresasAuditadasPorEntidadAndSector(idSector, idEmpresa, annoFiscal)
        End Function

        Public Function ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
            ' Takes the same three arguments as the method above, but calls a separate query on
            ' the same DAO.
            Dim daoTrabajoCandidato As AccesoDatos.audPlaneacionAuditoria.IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Return daoTrabajoCandidato.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idEmpresa, annoFiscal)
        End Function

    End Class
End Namespace
