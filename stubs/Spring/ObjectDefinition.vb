' Stand-in for Spring.NET's object definitions (Spring.Core): the name, the type and whether the
' object is shared, as the config's <object> element gives them.
Namespace Global.Spring.Context.Support

    Friend Class ObjectDefinition

        Public ReadOnly Id As String
        Public ReadOnly NombreTipo As String
        Public ReadOnly Singleton As Boolean

        Public Sub New(ByVal id As String, ByVal nombreTipo As String, ByVal singleton As Boolean)
            Me.Id = id
            Me.NombreTipo = nombreTipo
            Me.Singleton = singleton
        End Sub

    End Class

End Namespace
