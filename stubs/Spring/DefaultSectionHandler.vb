' Stand-in for Spring.NET's Spring.Context.Support.DefaultSectionHandler (Spring.Core): the handler
' of the <spring><objects xmlns="http://www.springframework.net"> config section. Each
' <object id="name" type="Full.Type.Name, Assembly" singleton="false"/> becomes one definition.
Imports System.Configuration
Imports System.Xml

Namespace Global.Spring.Context.Support

    Public Class DefaultSectionHandler
        Implements IConfigurationSectionHandler

        Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As XmlNode) As Object Implements IConfigurationSectionHandler.Create
            Dim definiciones As New List(Of ObjectDefinition)
            For Each nodo As XmlNode In section.ChildNodes
                If nodo.NodeType <> XmlNodeType.Element OrElse nodo.LocalName <> "object" Then
                    Continue For
                End If
                Dim id As String = ContextHandler.AtributoRequerido(nodo, "id")
                Dim tipo As String = ContextHandler.AtributoRequerido(nodo, "type")
                Dim singleton As Boolean = True
                Dim atributo As XmlAttribute = nodo.Attributes("singleton")
                If atributo IsNot Nothing Then
                    singleton = Boolean.Parse(atributo.Value.Trim())
                End If
                ' Only id, type and singleton are read; property and constructor-arg children,
                ' which Spring.NET applies, are ignored.
                definiciones.Add(New ObjectDefinition(id, tipo, singleton))
            Next
            Return definiciones
        End Function

    End Class

End Namespace
