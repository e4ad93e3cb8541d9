' Builds the inherent-risk-by-agent view of a study. It loads the study's agent rows, gives each
' one the company's meaning for its inherent-risk value, and fills in its threat totals for the
' red, yellow and green levels. The company is found from the study, so the meanings come from
' that company's own criticality table. The class also passes a threat query through to the data
' layer and marks the agent inherent-risk step of the study's state machine as finished. All data
' access goes through services resolved from LocalizadorAccesoDatos.
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.Core.MaquinaDeEstados
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Public Class GestorEstudioAgente
    ''' <summary>
    ''' Single shared instance, created on the first getInstance call; the private constructor stops
    ''' other code from creating more.
    ''' </summary>
    Private Shared instance As GestorEstudioAgente = Nothing
    Private Sub New()

    End Sub

    Public Shared Function getInstance() As GestorEstudioAgente
        If IsNothing(instance) Then
            instance = New GestorEstudioAgente()
        End If
        Return instance
    End Function

    Public Function ConsultarRiesgoInherentePorAgenteGenerador(ByVal idEstudio As Integer) As DsEstudioAmenazaAgente


        Dim DaoEstudioAgente As IDaoEstudioAgente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgente)
        Dim DaoCriticidad As IDaoCriticidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCriticidad)
        ' Resolves the same service as DaoEstudioAgente and is used only for the per-agent
        ' threat-level totals.
        Dim DaoAmenazasNivel As IDaoEstudioAgente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgente)

        Dim agentes As DsEstudioAmenazaAgente = DaoEstudioAgente.ConsultarRiesgoInherentePorAgenteGenerador(idEstudio)
        Dim contador As Integer = 0
        Dim criticidades As New DsCriticidad()
        criticidades.TblCriticidad.AddTblCriticidadRow(criticidades.TblCriticidad.NewTblCriticidadRow)
        ' The company id is taken from the study so that colours and meanings are read from the
        ' owning company's configuration.
        Dim idEmpresa As Integer = ObteneridEmpresaPorIdEstudio(idEstudio)
        criticidades = DaoCriticidad.ObtenerColorAndSignificadoRiesgoInherente(idEmpresa)

        For Each agente As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow In agentes.TblEstudioAmenazaAgente.Rows


            For Each fila As DsCriticidad.TblCriticidadRow In criticidades.TblCriticidad.Rows

                ' Matching is by exact value. If no criticality row matches, significadoRiesgo
                ' keeps whatever the DAO returned. If several rows match, the last one wins.
                If agente.RiesgoInherente = fila.valorRiesgoInherente Then

                    agente.significadoRiesgo = fila.significadoRiesgoInherente

                End If
            Next

            Dim amenazasPorNivel As New DsAmenazasPorNivelRiesgo()
            amenazasPorNivel.TblAmenazasPorNivelRiesgo.AddTblAmenazasPorNivelRiesgoRow(amenazasPorNivel.TblAmenazasPorNivelRiesgo.NewTblAmenazasPorNivelRiesgoRow())
            ' contador goes up once per outer pass, so Item(contador) is the current agente row
            ' and this idAgente equals agente.idAgente.
            Dim idAgente As Integer = agentes.TblEstudioAmenazaAgente.Item(contador).idAgente
            amenazasPorNivel = DaoAmenazasNivel.ObtenerTotalAmenazasPorNivel(idEstudio, idAgente)

            For Each amenazas As DsAmenazasPorNivelRiesgo.TblAmenazasPorNivelRiesgoRow In amenazasPorNivel.TblAmenazasPorNivelRiesgo.Rows

                If amenazas.idAgente = agente.idAgente Then


                    ' The colour name picks the target columns: "rojo" goes to MuyAlto, "amarillo"
                    ' to Alto and "verde" to Aceptable, and any other colour is ignored. For
                    ' example, a row {verde, 3} sets TotalAmenazasAceptable to 3.
                    If amenazas.colorNivel() = "rojo" Then

                        agente.TotalAmenazasMuyAlto = amenazas.TotalAmenazas
                        agente.colorNivelMuyAlto = "rojo"


                    ElseIf amenazas.colorNivel() = "amarillo" Then

                        agente.TotalAmenazasAlto = amenazas.TotalAmenazas
                        agente.colorNivelAlto = "amarillo"


                    ElseIf amenazas.colorNivel() = "verde" Then

                        agente.TotalAmenazasAceptable = amenazas.TotalAmenazas
                        agente.colorNivelAceptable = "verde"

                    End If
                End If
            Next
            contador += 1
        Next

        Return agentes
    End Function
    Public Function ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza

        Dim DaoEstudioAgente As IDaoEstudioAgente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgente)

        Return DaoEstudioAgente.ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto(idEstudio, idAgente, valorProbabilidad, valorImpacto)

    End Function
    ''' <summary>
    ''' Returns idEmpresa from the first row of the company lookup for the study. An empty result
    ''' makes the row index throw.
    ''' </summary>
    Private Function ObteneridEmpresaPorIdEstudio(ByVal idEstudio As Integer)
        Dim dao As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)

        Dim Nombrempresa As DsEmpresa = dao.ObtenerNombreMetodoPorIdEstudio(idEstudio)
        Dim idEmpresa As Integer = Nombrempresa.TblEmpresa(0).idEmpresa
        Return idEmpresa
    End Function
    ''' <summary>
    ''' Sets the "RiesgoInherenteAgente" step of "MetodologiaSistemaGestionDeRiesgos" to Terminado
    ''' for this study, using a DataBase connection from the locator.
    ''' </summary>
    Public Sub ActualizarEstadoPerfilRiesgoInherentePorAgente(ByVal idEstudio As Integer)
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos",
                                                             "RiesgoInherenteAgente", EstadoPosible.Terminado, conexion)
    End Sub
End Class
