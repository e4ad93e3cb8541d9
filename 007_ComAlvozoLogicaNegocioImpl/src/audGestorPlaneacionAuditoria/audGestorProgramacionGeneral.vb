Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.Comunes

Namespace audGestorPlaneacionAuditoria

    ''' <summary>
    ''' Holds no state; it is reached only through getInstance because the constructor is private.
    ''' </summary>
    Public Class audGestorProgramacionGeneral
        Private Shared instance As audGestorProgramacionGeneral = Nothing
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Creates the single shared instance lazily on the first call.
        ''' </summary>
        Public Shared Function getInstance() As audGestorProgramacionGeneral
            If IsNothing(instance) Then
                instance = New audGestorProgramacionGeneral
            End If
            Return instance
        End Function

#Region "Métodos Consultar"
        ''' <summary>
        ''' Builds a new schedule with one row per ranking result, in the order the rankings are
        ''' returned. Each row copies the company name, and the ranking becomes its priority.
        ''' </summary>
        Public Function ConsultarProgramacionGeneral(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsProgramacionGeneral

            Dim infoProgramacionGeneral As IaudDaoProgramacionGeneral
            infoProgramacionGeneral = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoProgramacionGeneral)

            Dim dsResultadoPriorizacionExpoRiesgos As DsHistoricoExpoARiesgos
            Dim gestorHistoricoExpoARiesgos As audGestorHistoricoExpoARiesgos = audGestorHistoricoExpoARiesgos.getInstance

            Dim auditado As Integer

            Dim dsProgramacionGeneral As New DsProgramacionGeneral

            ' Se consultan las priorizaciones por impacto en la expo. A Riesgos
            dsResultadoPriorizacionExpoRiesgos = gestorHistoricoExpoARiesgos.ConsultarResultadosPriorizacionSegunExpoARiesgos(idSector, idEmpresa, annoFiscal)

            ' se recorre el DataSet retornado 
            For Each historico As DsHistoricoExpoARiesgos.TblHistoricoExpoARiesgosRow In dsResultadoPriorizacionExpoRiesgos.TblHistoricoExpoARiesgos
                ' se crea una nueva filla de la priorización
                dsProgramacionGeneral.TblProgramacionGeneral.AddTblProgramacionGeneralRow(dsProgramacionGeneral.TblProgramacionGeneral.NewTblProgramacionGeneralRow)
                ' se copia el nombre de la empresa y el resultado de la priorización a la nueva fila
                dsProgramacionGeneral.TblProgramacionGeneral(auditado).nombreEmpresa = historico.nombreEmpresa
                ' Rows are only ever appended, so index auditado, which starts at zero, always
                ' points at the row just added. For example, the third ranking lands at index 2.
                dsProgramacionGeneral.TblProgramacionGeneral(auditado).prioridad = historico.ranking
                auditado = auditado + 1
            Next

            ' se retorna el DataSet con el Resultados de las priorizaciones por impactos a expo. A Riesgos
            Return dsProgramacionGeneral
        End Function
#End Region

    End Class

End Namespace
