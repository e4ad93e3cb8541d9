Namespace GestorSGR
    ''' <summary>
    ''' Controles del estudio (EstudioControl). Instancia única compartida.
    ''' </summary>
    Public Class GestorEstudioControl
        ''' <summary>
        ''' Holds the shared instance. The class has no state or members besides this slot, the
        ''' constructor and getInstance.
        ''' </summary>
        Private Shared instance As GestorEstudioControl = Nothing

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioControl
            ' Created on the first call and reused afterwards.
            If IsNothing(instance) Then
                instance = New GestorEstudioControl()
            End If
            Return instance
        End Function
    End Class
End Namespace
