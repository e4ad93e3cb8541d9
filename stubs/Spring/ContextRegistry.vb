' Stand-in for Spring.NET's Spring.Context.Support.ContextRegistry (Spring.Core): the application
' context that the config's <spring><context> section declares.
Imports System.Configuration

Namespace Global.Spring.Context.Support

    Public NotInheritable Class ContextRegistry

        Private Const SeccionContexto As String = "spring/context"

        Private Shared ReadOnly bloqueo As New Object
        Private Shared contexto As IApplicationContext

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The context built from the application config's spring/context section. It is built
        ''' once; later calls return the same context, so its singletons are shared.
        ''' </summary>
        Public Shared Function GetContext() As IApplicationContext
            SyncLock bloqueo
                If contexto Is Nothing Then
                    Dim seccion As Object = ConfigurationManager.GetSection(SeccionContexto)
                    If seccion Is Nothing Then
                        Throw New ConfigurationErrorsException("The configuration has no '" & SeccionContexto & "' section.")
                    End If
                    contexto = CType(seccion, IApplicationContext)
                End If
                Return contexto
            End SyncLock
        End Function

    End Class

End Namespace
