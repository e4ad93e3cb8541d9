' Saves and reads the weights assigned to categories for each risk factor and audit type, scoped
' by fiscal year and enterprise. The save method upserts row by row in one transaction, deciding
' insert or update from an existence query made through the same handle. The class keeps only its
' shared singleton instance.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audGestorPlaneacionAuditoria

Namespace audGestorPlaneacionAuditoria
    Public Class audGestorFactorRiesgoCategoria
        'patrón Singleton para los gestores
        Private Shared instance As audGestorFactorRiesgoCategoria = Nothing

        Private Sub New()
        End Sub

        Public Shared Function getInstance() As audGestorFactorRiesgoCategoria
            If IsNothing(instance) Then
                instance = New audGestorFactorRiesgoCategoria()
            End If
            Return instance
        End Function
        ''' <summary>
        ''' For each row, a count of 0 from the existence query means insert, and anything else
        ''' means update; any failure rolls back the whole batch and rethrows.
        ''' </summary>
        Public Sub GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(ByVal asignacionPesos As DsFactorRiesgoCategoriaProceso, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer)
            Dim audDaoFactorRiesgoCategoria As IaudDaoFactorRiesgoCategoria
            audDaoFactorRiesgoCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoCategoria)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim i As Integer
            Try
                dataBase.BeginTran()
                For Each drFactorRiesgoCategoria As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow In asignacionPesos.TblFactorRiesgoCategoria
                    ' The check receives dataBase so it sees rows written earlier in this same
                    ' transaction.
                    Dim existe As Integer = audDaoFactorRiesgoCategoria.ConsultarExistenciaRelacionFactorRiesgoCategoriaInternas(drFactorRiesgoCategoria.idModeloCategoria, drFactorRiesgoCategoria.idFactorRiesgo, drFactorRiesgoCategoria.idTipoAuditoria, dataBase, annoFiscal, idEmpresa)
                    If existe = 0 Then
                        ' The row is fetched by index i, which advances with the loop, so it is
                        ' the same row as drFactorRiesgoCategoria.
                        audDaoFactorRiesgoCategoria.GuardarRelacionFactorRiesgoCategoriaInternas(asignacionPesos.TblFactorRiesgoCategoria(i), dataBase, annoFiscal, idEmpresa)
                    Else
                        audDaoFactorRiesgoCategoria.ActualizarRelacionFactorRiesgoCategoriaInternas(asignacionPesos.TblFactorRiesgoCategoria(i), dataBase, annoFiscal, idEmpresa)
                    End If
                    ' Keeps i equal to the position of the current row for the indexed access
                    ' above.
                    i = i + 1
                Next
                dataBase.CommitTran()
            Catch e As Exception
                dataBase.RollbackTran()
                Throw e
            Finally
                dataBase.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Read-only pass-through that returns the category-weight rows matching the category,
        ''' factor, audit type, fiscal year and enterprise.
        ''' </summary>
        Public Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(ByVal idModeloCategoria As Int32, ByVal idFactorRiesgo As Int32, ByVal idTipoAuditoria As Int32, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso
            Dim audDaoFactorRiesgoCategoria As IaudDaoFactorRiesgoCategoria
            audDaoFactorRiesgoCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoCategoria)
            Return audDaoFactorRiesgoCategoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(idModeloCategoria, idFactorRiesgo, idTipoAuditoria, annofiscal, empresa)
        End Function



    End Class
End Namespace
