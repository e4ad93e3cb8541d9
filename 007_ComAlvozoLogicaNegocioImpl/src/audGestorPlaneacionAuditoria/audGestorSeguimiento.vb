Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Namespace audGestorPlaneacionAuditoria
Public Class audGestorSeguimiento
    ''' <summary>
    ''' instancia de la clase
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared instance As audGestorSeguimiento = Nothing


    ''' <summary>
    ''' Constructor privado de la case para implementar el singleton
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Obtiene la instancia del gestor de seguimiento
    ''' </summary>
    ''' <returns>instancia del gestor</returns>
    ''' <remarks></remarks>
    Public Shared Function getInstance() As audGestorSeguimiento
        ' The single instance is created on first request and reused by every later call.
        If IsNothing(instance) Then
            instance = New audGestorSeguimiento()
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Metodo implementado para Guardar los seguimientos
    ''' </summary>
    ''' <param name="seguimiento">seguimiento</param>
    ''' <remarks></remarks>
    Public Sub GuardarSeguimientos(ByVal seguimiento As DsSeguimiento, idEmpresa As Integer, annoFiscal As Integer)
        Dim daoRespuesta As IaudDaoSeguimiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSeguimiento)
        Dim dbRespuesta As IDataBase
        dbRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The save runs inside a transaction that is rolled back on any error, and the connection
        ' is closed in either case.
        Try
            dbRespuesta.BeginTran()
            daoRespuesta.GuardarSeguimiento(seguimiento, idEmpresa, annoFiscal)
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
