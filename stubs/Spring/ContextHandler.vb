' Stand-in for Spring.NET's Spring.Context.Support.ContextHandler (Spring.Core): the handler of the
' <spring><context> config section. It reads the <resource uri="config://section/path"/> entries and
' builds one context from the object definitions of those config sections.
Imports System.Configuration
Imports System.Xml

Namespace Global.Spring.Context.Support

    Public Class ContextHandler
        Implements IConfigurationSectionHandler

        Private Const PrefijoConfig As String = "config://"

        Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As XmlNode) As Object Implements IConfigurationSectionHandler.Create
            Dim definiciones As New List(Of ObjectDefinition)
            For Each nodo As XmlNode In section.ChildNodes
                If nodo.NodeType <> XmlNodeType.Element OrElse nodo.LocalName <> "resource" Then
                    Continue For
                End If
                Dim uri As String = AtributoRequerido(nodo, "uri")
                If Not uri.StartsWith(PrefijoConfig, StringComparison.OrdinalIgnoreCase) Then
                    Throw New ConfigurationErrorsException("Only config:// resources are supported: '" & uri & "'.", nodo)
                End If
                Dim nombreSeccion As String = uri.Substring(PrefijoConfig.Length)
                Dim objetos As Object = ConfigurationManager.GetSection(nombreSeccion)
                If objetos Is Nothing Then
                    Throw New ConfigurationErrorsException("The resource '" & uri & "' names no configuration section.", nodo)
                End If
                definiciones.AddRange(CType(objetos, IEnumerable(Of ObjectDefinition)))
            Next
            Return New XmlApplicationContext(definiciones)
        End Function

        Friend Shared Function AtributoRequerido(ByVal nodo As XmlNode, ByVal nombre As String) As String
            Dim atributo As XmlAttribute = nodo.Attributes(nombre)
            If atributo Is Nothing OrElse atributo.Value.Trim() = "" Then
                Throw New ConfigurationErrorsException("<" & nodo.Name & "> lacks the attribute '" & nombre & "'.", nodo)
            End If
            Return atributo.Value.Trim()
        End Function

    End Class

End Namespace
