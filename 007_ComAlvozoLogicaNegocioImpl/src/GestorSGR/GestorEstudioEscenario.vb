Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Escenarios que se examinan en un estudio (EstudioEscenario).
    ''' </summary>
    Public Class GestorEstudioEscenario
        ''' <summary>
        ''' Shared slot for the one instance; it is Nothing until getInstance first runs.
        ''' </summary>
        Private Shared instance As GestorEstudioEscenario = Nothing

        ''' <summary>
        ''' Private so every caller goes through getInstance.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioEscenario
            ' Built on the first call; later calls return the same object.
            If IsNothing(instance) Then
                instance = New GestorEstudioEscenario()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Escenarios de la empresa del tipo dado, con los del estudio marcados. perteneceproceso
        ''' vacío los trae todos.
        ''' </summary>
        Public Function ConsultarEscenariosEstudios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, Optional ByVal perteneceproceso As String = "") As DsEstudioEscenario
            ' All four values go to the DAO unchanged, and the filtering is applied there.
            Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            Return dao.ConsultarEscenariosEstudios(IdTipoEscenario, IdEmpresa, IdEstudio, perteneceproceso)
        End Function

        ''' <summary>
        ''' Escenarios de proceso: los mismos de ConsultarEscenariosEstudios, en el orden de
        ''' argumentos de la caracterización del proceso.
        ''' </summary>
        Public Function ConsultarEscenariosProceso(ByVal IdEstudio As Integer, ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As DsEstudioEscenario
            ' Only reorders the arguments into the ConsultarEscenariosEstudios order and fixes
            ' perteneceproceso to empty. For example, (idEstudio 3, tipo 2, empresa 1) becomes (2,
            ' 1, 3, "").
            Return ConsultarEscenariosEstudios(IdTipoEscenario, IdEmpresa, IdEstudio, "")
        End Function

        Public Function ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(ByVal idEscenario As Integer, ByVal idEstudio As Integer) As DsEstudioEscenario
            ' Looks up the study-scenario link for one scenario within one study.
            Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            Return dao.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(idEscenario, idEstudio)
        End Function

        Public Function ConsultarEscenariosPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioEscenario
            ' Returns the study's scenarios as the DAO gives them, with no extra filtering at this
            ' layer.
            Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            Return dao.ConsultarEscenariosPorIdEstudio(idEstudio)
        End Function

        Public Function ConsultarEstudioEscenarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioEscenario
            ' Loads a single study-scenario link by its own key.
            Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            Return dao.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        End Function

        Public Function ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioEscenario
            ' Stage four uses this both to list scenarios for protection evaluation and to relate
            ' controls with objectives.
            Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            Return dao.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        End Function
    End Class
End Namespace
