' Stand-in for Spring.NET's Spring.Context.IApplicationContext (Spring.Core): the object lookup by name.
Namespace Global.Spring.Context

    Public Interface IApplicationContext
        ''' <summary>
        ''' Returns the object defined under the name: a new instance each call when the definition
        ''' says singleton="false", the one shared instance otherwise. An undefined name throws.
        ''' </summary>
        Function GetObject(ByVal name As String) As Object
    End Interface

End Namespace
