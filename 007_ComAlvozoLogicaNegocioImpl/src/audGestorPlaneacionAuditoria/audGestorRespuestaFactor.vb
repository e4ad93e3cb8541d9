' Reads, validates and saves the answers that belong to a risk factor, and saves the weights of a
' batch of answers. Reads and writes go through data-access objects fetched from
' LocalizadorAccesoDatos on each call. Saving one answer first rejects a description already used
' by another answer of the same factor. For factors not flagged as single-answer, it then rejects
' the save if the stored weights plus the new one exceed 100. Only after both checks does it
' write, inside a transaction that is committed, or rolled back with the exception rethrown, and
' whose database object is closed in every case.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Namespace audGestorPlaneacionAuditoria
Public Class audGestorRespuestaFactor
    ''' <summary>
    ''' instancia de la clase
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared instance As audGestorRespuestaFactor = Nothing

    ''' <summary>
    ''' Constructor privado de la case para implementar el singleton
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Obtiene la instancia del gestor factor
    ''' </summary>
    ''' <returns>instancia del gestor</returns>
    ''' <remarks></remarks>
    Public Shared Function getInstance() As audGestorRespuestaFactor
        ' The single instance is created on the first call and returned unchanged on every later
        ' call.
        If IsNothing(instance) Then
            instance = New audGestorRespuestaFactor()
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Consultar las respuestas de un factor de riesgo
    ''' </summary>
    ''' <param name="idFactorRiesgo"></param>
    ''' <returns>Resultados de la consulta de respuestas</returns>
    ''' <remarks>Factor de riesgo del cual se van a consultar las respuestas</remarks>
    Public Function ConsultarRespuestasPorFactorRiesgo(ByVal idFactorRiesgo As Integer) As DsRespuestaFactor
        Dim daoRespuesta As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        Return daoRespuesta.ConsultarRespuestasPorFactorRiesgo(idFactorRiesgo)
    End Function


    ''' <summary>
    ''' Guardar una respuesta para un factor de riesgo
    ''' </summary>
    ''' <param name="respuesta">Respuesta a guardar</param>
    ''' <remarks></remarks>
    Public Sub GuardarRespuestaFactor(ByVal respuesta As DsRespuestaFactor)
        Dim daoRespuesta As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        Dim daoFactorRiesgo As IaudDaoFactorRiesgo
        daoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
        Dim dbRespuesta As IDataBase
        Dim descripcionFactorRiesgo As String
        Dim errorLogicaNegocio As New ErrorLogicaNegocio
        '**************** Validacion de la existencia de una respuesta ***********************
        Dim dsRespuestaString As DsRespuestaFactor
        ' Only the first row of the incoming dataset is checked and saved here, so the dataset
        ' must hold at least one row.
        dsRespuestaString = daoRespuesta.ConsultarRespuestaPorDescripcionAndFactorValidarNombre(respuesta.TblRespuestaFactor(0).descripcionRespuesta, _
                                                                                                    respuesta.TblRespuestaFactor(0).idFactorRiesgo)
        ' A match counts as a duplicate only when it is a different record. With stored answer id
        ' 5 "Alto", saving id 5 as "Alto" passes, but saving id 7 as "Alto" throws.
        If dsRespuestaString.TblRespuestaFactor.Count > 0 _
                AndAlso dsRespuestaString.TblRespuestaFactor(0).idRespuestaFactor _
                <> respuesta.TblRespuestaFactor(0).idRespuestaFactor Then
            Dim exp As New ExceptionLogicaNegocio
            Dim err As New ErrorLogicaNegocio
            err.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorRespuestaFactorRepetida, respuesta.TblRespuestaFactor(0).descripcionRespuesta)
            exp.agregarError(err)
            Throw exp
        End If
        '************** /validacion de la existencia de una respuesta *********************
        Dim dsFactorRiesgo = daoFactorRiesgo.ConsultarFactorRiesgoPorId(respuesta.TblRespuestaFactor(0).idFactorRiesgo)
        ' This expects the factor to exist, since row 0 is read without a count check.
        descripcionFactorRiesgo = dsFactorRiesgo.TblFactorRiesgo(0).descripcionFactor

        ' Weight limits apply only when the factor allows several answers.
        If dsFactorRiesgo.TblFactorRiesgo(0).unicaRespuesta = False Then
            Dim dsPesos As DsRespuestaFactor
            dsPesos = daoRespuesta.ConsultarRespuestasPorFactorRiesgo(respuesta.TblRespuestaFactor(0).idFactorRiesgo)
            Dim peso As Integer = 0
            Dim sumaPesos As Integer
            ' With no stored answers the sum is not computed, so a lone answer's weight is never
            ' compared with 100.
            If dsPesos.TblRespuestaFactor.Count > 0 Then
                For Each row As DsRespuestaFactor.TblRespuestaFactorRow In dsPesos.TblRespuestaFactor
                    ' The stored row of the answer being saved is skipped, so its old weight is
                    ' not counted next to its new one. With stored weights 30 (id 1) and 50 (id
                    ' 2), updating id 2 to 60 gives 90 and passes. Adding a new answer of 30 gives
                    ' 110 and throws.
                    If row.idRespuestaFactor <> respuesta.TblRespuestaFactor(0).idRespuestaFactor Then
                        peso = row.pesoRespuesta
                        sumaPesos += peso
                    End If
                Next
                sumaPesos += respuesta.TblRespuestaFactor(0).pesoRespuesta
                If sumaPesos > 100 Then

                    Dim exp As New ExceptionLogicaNegocio
                    Dim err As New ErrorLogicaNegocio
                    err.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorSumatoriaPesoRtaNoPermitido, descripcionFactorRiesgo)
                    exp.agregarError(err)
                    Throw exp
                End If
            End If
        End If
        dbRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            ' Both checks ran outside the transaction. The write receives dbRespuesta so that it
            ' joins this transaction.
            dbRespuesta.BeginTran()
            daoRespuesta.GuardarRespuestaFactor(respuesta, dbRespuesta)
            dbRespuesta.CommitTran()
        Catch ex As Exception
            ' The bare Throw rethrows the original exception after the rollback, and the Finally
            ' block still closes the connection.
            dbRespuesta.RollbackTran()
            Throw
        Finally
            dbRespuesta.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Guarda los pesos de las respuestas de un factor
    ''' </summary>
    ''' <param name="dsRespuestaFactor">Pesos por respuesta a guardar</param>
    ''' <remarks></remarks>
    Public Sub GuardarPesosRespuestaPorFactor(ByVal dsRespuestaFactor As DsRespuestaFactor)
        ' No weight-sum check is done here, unlike GuardarRespuestaFactor.
        Dim daoRespuesta As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        Dim dbRespuesta As IDataBase
        dbRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Try
            dbRespuesta.BeginTran()
            ' Every row is written in one transaction, so a failure on any row rolls back all of
            ' them. An empty table commits without writing.
            For Each Respuesta As DsRespuestaFactor.TblRespuestaFactorRow In dsRespuestaFactor.TblRespuestaFactor
                daoRespuesta.GuardarPesosRespuestaPorFactor(Respuesta, dbRespuesta)
            Next
            dbRespuesta.CommitTran()
        Catch ex As Exception
            dbRespuesta.RollbackTran()
            Throw
        Finally
            dbRespuesta.Close()
        End Try
    End Sub
End Class
End Namespace
