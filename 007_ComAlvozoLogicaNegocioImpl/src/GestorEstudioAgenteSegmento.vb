' Enriches per-segment inherent-risk results for a study and agent, and marks the segment stage of
' a study as finished. ConsultarRiesgoInherentePorSegmentos reads the segment rows from the data
' layer and looks up the company that owns the study. It then fills each row's risk meaning from
' that company's criticality table and its threat counts per risk level, taken from a separate
' per-segment query. Every data-access service is obtained from LocalizadorAccesoDatos on each
' call, and the class's only state is the shared singleton instance.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.Core.MaquinaDeEstados
Imports Com.Alvozo.LogicaNegocio

Public Class GestorEstudioAgenteSegmento

    ' Variable de instancia, sólo puede existir una instancia por ello es Shared
    Private Shared instance As GestorEstudioAgenteSegmento = Nothing

    ' Constructor privado, no se puede generar una instancia desde fuera
    Private Sub New()
    End Sub

    ' Shared, este método puede ser accedido directamente desde la clase sin necesidad de instanciarla
    Public Shared Function getInstance() As GestorEstudioAgenteSegmento
        ' Si la variable de instancia no ha sido inicializada, la inicializamos
        If IsNothing(instance) Then
            ' Llamamos al constructor para generar una instancia
            instance = New GestorEstudioAgenteSegmento
        End If
        ' Retornamos la instancia del singleton
        Return instance
    End Function

    ''' <summary>
    ''' Returns the same dataset it reads, with significadoRiesgo and the three TotalAmenazas
    ''' columns written into its rows in place.
    ''' </summary>
    Public Function ConsultarRiesgoInherentePorSegmentos(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
        Dim daoEstudioAgenteSegmento As IDaoEstudioAgenteSegmento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgenteSegmento)
        Dim daoEstudioAgenteSegmento2 As IDaoCriticidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCriticidad)
        Dim daoEstudioAgenteSegmento3 As IDaoEstudioAgenteSegmento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgenteSegmento)

        Dim dsEstudioAmenazaSegmento As DsEstudioAmenazaSegmento = daoEstudioAgenteSegmento.ConsultarRiesgoInherentePorSegmento(idEstudio, idAgente)
        Dim iteradorSegmentos As Integer = 0
        Dim dsCriticidad As New DsCriticidad
        dsCriticidad.TblCriticidad.AddTblCriticidadRow(dsCriticidad.TblCriticidad.NewTblCriticidadRow)
        Dim idEmpresa As Integer
        ' The criticality meanings are configured per company, so the company must be resolved
        ' from the study before the lookup.
        idEmpresa = ObteneridEmpresaEmpresaPorIdEstudio(idEstudio)
        dsCriticidad = daoEstudioAgenteSegmento2.ObtenerColorAndSignificadoRiesgoInherente(idEmpresa)
        'vamos a iterar todos los segmentos y obtener el riesgoInerente
        For Each rowEstudioAmenazaSegmento As DsEstudioAmenazaSegmento.TblEstudioAmenazaSegmentoRow In dsEstudioAmenazaSegmento.TblEstudioAmenazaSegmento.Rows()

            ' Matches on the exact inherent-risk value. If several criticality rows match, the
            ' last one wins. If none matches, significadoRiesgo keeps whatever the query returned.
            For Each rowCriticidad As DsCriticidad.TblCriticidadRow In dsCriticidad.TblCriticidad.Rows()
                If rowEstudioAmenazaSegmento.RiesgoInherente = rowCriticidad.valorRiesgoInherente Then
                    rowEstudioAmenazaSegmento.significadoRiesgo = rowCriticidad.significadoRiesgoInherente
                End If
            Next

            Dim dsAmenazasPorNivelRiesgo As New DsAmenazasPorNivelRiesgo
            dsAmenazasPorNivelRiesgo.TblAmenazasPorNivelRiesgo.AddTblAmenazasPorNivelRiesgoRow(dsAmenazasPorNivelRiesgo.TblAmenazasPorNivelRiesgo.NewTblAmenazasPorNivelRiesgoRow)

            Dim idSegmento As Integer
            ' iteradorSegmentos advances once per outer iteration, so indexing the table by it
            ' yields the current row's idSegmento.
            idSegmento = dsEstudioAmenazaSegmento.TblEstudioAmenazaSegmento(iteradorSegmentos).idSegmento
            dsAmenazasPorNivelRiesgo = daoEstudioAgenteSegmento3.ObtenerTotalAmenazasPorNivelAndSegmento(idEstudio, idAgente, idSegmento)
            'iteramos los resultados del total de amenazas por nivel de riesgo
            For Each rowConsultarAmenazasPorNivelRiesgo As DsAmenazasPorNivelRiesgo.TblAmenazasPorNivelRiesgoRow In dsAmenazasPorNivelRiesgo.TblAmenazasPorNivelRiesgo.Rows()
                ' Counts are copied only from rows for the same agent as the segment row.
                If rowConsultarAmenazasPorNivelRiesgo.idAgente = rowEstudioAmenazaSegmento.idAgente Then
                    ' Colors map to columns: rojo to MuyAlto, amarillo to Alto, verde to
                    ' Aceptable. Any other color is ignored, and the string comparison is exact.
                    ' For example, a result row with colorNivel "amarillo" and TotalAmenazas 4
                    ' sets TotalAmenazasAlto to 4.
                    If rowConsultarAmenazasPorNivelRiesgo.colorNivel = "rojo" Then
                        rowEstudioAmenazaSegmento.TotalAmenazasMuyAlto = rowConsultarAmenazasPorNivelRiesgo.TotalAmenazas
                    ElseIf rowConsultarAmenazasPorNivelRiesgo.colorNivel = "amarillo" Then
                        rowEstudioAmenazaSegmento.TotalAmenazasAlto = rowConsultarAmenazasPorNivelRiesgo.TotalAmenazas
                    ElseIf rowConsultarAmenazasPorNivelRiesgo.colorNivel = "verde" Then
                        rowEstudioAmenazaSegmento.TotalAmenazasAceptable = rowConsultarAmenazasPorNivelRiesgo.TotalAmenazas
                    End If
                End If
            Next

            iteradorSegmentos += 1
        Next
        Return dsEstudioAmenazaSegmento
    End Function

    ''' <summary>
    ''' Passes the filters straight to the data layer and returns its threats for one cell of the
    ''' probability-impact grid.
    ''' </summary>
    Public Function ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        Dim daoEstudioAgenteSegmento As IDaoEstudioAgenteSegmento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAgenteSegmento)

        Return daoEstudioAgenteSegmento.ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto(idEstudio, idAgente, idSegmento, valorProbabilidad, valorImpacto)
    End Function

    ''' <summary>
    ''' Takes idEmpresa from the first row returned for the study, so the query must yield at least
    ''' one row.
    ''' </summary>
    Private Function ObteneridEmpresaEmpresaPorIdEstudio(ByVal idEstudio As Integer)
        Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = daoEmpresa.ObtenerNombreMetodoPorIdEstudio(idEstudio)
        Dim idEmpresa As Integer
        idEmpresa = dsEmpresa.TblEmpresa(0).idEmpresa
        Return idEmpresa
    End Function

    Public Sub ActualizarEstadoPerfilRiesgoInherentePorSegmento(ByVal idEstudio As Integer)
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Sets the "Segmento" state of the "MetodologiaSistemaGestionDeRiesgos" state machine to
        ' Terminado for this study, through the shared database service.
        ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "Segmento", EstadoPosible.Terminado, dataBase)
    End Sub

End Class
