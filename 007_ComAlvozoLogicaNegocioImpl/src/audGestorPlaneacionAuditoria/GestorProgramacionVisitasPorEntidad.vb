' Builds the visit schedule for audited entities by enriching candidate audit job rows fetched
' through data-access objects. ConsultarProgramacionVisitasPorEntidadAuditada loads the jobs of
' one audited company and fiscal year, adds other expenses into personnel cost, lists the
' responsible auditors as numbered lines, and flags jobs that have external follow-ups.
' ConsultarProgramacionVisitasPorProceso loads jobs by process and builds two numbered lists, one
' of all responsibles and one of a subset. getInstance hands out a single shared instance, and the
' class keeps no other state between calls.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Namespace audGestorPlaneacionAuditoria
    Public Class GestorProgramacionVisitasPorEntidad
        ''' <summary>
        ''' Starts as Nothing and is set on the first call to getInstance; every later call returns
        ''' this same object.
        ''' </summary>
        Private Shared instance As GestorProgramacionVisitasPorEntidad = Nothing
        '''<summary>
        '''Constructor de la clase
        '''</summary>
        Private Sub New()

        End Sub

        '''<summary>
        '''Programacion de visitas por entidad auditada
        '''</summary>
#Region "getInstance"
        ''' <summary>
        ''' The constructor is private, so this is the only way to get an instance, created lazily
        ''' on first use.
        ''' </summary>
        Public Shared Function getInstance() As GestorProgramacionVisitasPorEntidad
            If IsNothing(instance) Then
                instance = New GestorProgramacionVisitasPorEntidad()
            End If

            Return instance

        End Function
#End Region

#Region "Métodos Consultar"
        ''' <summary>
        ''' Returns the loaded job rows changed in place; idEmpresa is used only by the follow-up
        ''' query, not by the job or responsible queries.
        ''' </summary>
        Public Function ConsultarProgramacionVisitasPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer, Optional ByVal idEmpresa As String = "") As DsTrabajoAudCandidato

            Dim audDaoProgramacionVisitasPorEntidad As IaudDaoProgramacionVisitasPorEntidad
            audDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
            Dim datosBasicosResponsable As DsTrabajoAudCandidato
            Dim otrosGastos As Decimal
            Dim datosBasicosTrabajo As DsTrabajoAudCandidato = audDaoProgramacionVisitasPorEntidad.ConsultarDatosBasicosDeTranbajosPorEntidad(idEmpresaAuditada, annofiscal)
            For Each trabajoCandidato As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In datosBasicosTrabajo.TblTrabajoAudCandidato
                ' costosPersonal is overwritten with the sum of the two columns, so the returned
                ' row carries the total there; e.g. otrosGastos 200 and costosPersonal 800 leave
                ' costosPersonal at 1000.
                otrosGastos = trabajoCandidato.otrosGastos + trabajoCandidato.costosPersonal
                trabajoCandidato.costosPersonal = otrosGastos
                datosBasicosResponsable = audDaoProgramacionVisitasPorEntidad.ConsultarResponsablesTrabajoASerRevisado(trabajoCandidato.idTrabajoAudCandidato, 0)
                Dim auditor As Integer = 1
                For Each lista As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In datosBasicosResponsable.TblTrabajoAudCandidato
                    ' The first responsible starts the text and each later one is appended after a
                    ' line break, giving "1) A", newline, "2) B"; a job with no responsibles keeps
                    ' auditores as loaded.
                    If auditor = 1 Then
                        trabajoCandidato.auditores = auditor & ") " & lista.responsable
                    Else
                        trabajoCandidato.auditores = trabajoCandidato.auditores & vbNewLine & auditor & ") " & lista.responsable
                    End If
                    auditor = auditor + 1
                Next
            Next
            Dim audDaoSeguimiento As audDaoSeguimiento
            audDaoSeguimiento = New audDaoSeguimiento()
            Dim cont As Integer
            Dim dsSeguimiento As DsSeguimientoExternas
            ' This second pass runs after all responsible lists are built; a job is flagged
            ' seguimiento when the external follow-up query returns at least one row.
            For Each trabajoAuditoria As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In datosBasicosTrabajo.TblTrabajoAudCandidato
                cont = 0
                dsSeguimiento = audDaoSeguimiento.ConsultarSeguimientosExternasporIdTrabajo(idEmpresaAuditada, trabajoAuditoria.idTrabajoAudCandidato, idEmpresa, annofiscal)
                If dsSeguimiento.TblSeguimiento.Count > 0 Then
                    trabajoAuditoria.seguimiento = True
                Else
                    trabajoAuditoria.seguimiento = False
                End If
            Next
            Return datosBasicosTrabajo
        End Function

        ''' <summary>
        ''' Jobs are loaded with 0 as the job id; for each job, every responsible is appended to
        ''' auditores, and only those with idResponsabilidad 1 are also appended to responsable.
        ''' </summary>
        Public Function ConsultarProgramacionVisitasPorProceso(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato

            Dim audDaoTrabajoCandidatoAud As IaudDaoTrabajoCandidatoAud
            audDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Dim audDaoProgramacionVisitasPorEntidad As IaudDaoProgramacionVisitasPorEntidad
            audDaoProgramacionVisitasPorEntidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionVisitasPorEntidad)
            Dim datostrabajosResponsable As DsTrabajoAudCandidato
            Dim auditor, cargo As Integer
            Dim datostrabajo As DsTrabajoAudCandidato

            datostrabajo = audDaoTrabajoCandidatoAud.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(0, annofiscal, idEmpresa)

            For Each trabajoCandidato As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In datostrabajo.TblTrabajoAudCandidato
                datostrabajosResponsable = audDaoProgramacionVisitasPorEntidad.ConsultarResponsablesTrabajoASerRevisadoInternas(trabajoCandidato.idTrabajoAudCandidato, 0, annofiscal, idEmpresa)

                auditor = 1
                cargo = 1

                For Each trabajoResponsable As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In datostrabajosResponsable.TblTrabajoAudCandidato
                    If trabajoResponsable.idResponsabilidad = 1 Then
                        ' Here every entry, including the first, is appended after a line break
                        ' onto whatever the column already holds, in the form
                        ' DescripcionNivel-responsable-trimmed DescripcionCargoNivel.
                        trabajoCandidato.responsable = trabajoCandidato.responsable & vbNewLine & cargo & ") " & trabajoResponsable.DescripcionNivel & "-" & trabajoResponsable.responsable & "-" & Trim(trabajoResponsable.DescripcionCargoNivel)
                        cargo = cargo + 1
                    End If
                    trabajoCandidato.auditores = trabajoCandidato.auditores & vbNewLine & auditor & ") " & trabajoResponsable.DescripcionNivel & "-" & trabajoResponsable.responsable & "-" & Trim(trabajoResponsable.DescripcionCargoNivel)
                    ' cargo counts only rows kept for responsable, while auditor counts every row;
                    ' with three responsibles where only the second has idResponsabilidad 1,
                    ' auditores is numbered 1) 2) 3) and responsable gets a single 1).
                    auditor = auditor + 1
                Next
            Next

            Return datostrabajo

        End Function
#End Region
    End Class
End Namespace
