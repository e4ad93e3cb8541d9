' Stand-in for Spring.NET's application context (Spring.Core): creates the defined objects by type
' name with their public parameterless constructor; singletons are created once, on first lookup.
Imports System.Configuration
Imports System.Reflection

Namespace Global.Spring.Context.Support

    Friend Class XmlApplicationContext
        Implements IApplicationContext

        Private ReadOnly definiciones As New Dictionary(Of String, ObjectDefinition)
        Private ReadOnly tipos As New Dictionary(Of String, Type)
        Private ReadOnly singletons As New Dictionary(Of String, Object)
        Private ReadOnly bloqueo As New Object

        Public Sub New(ByVal lista As IEnumerable(Of ObjectDefinition))
            For Each definicion As ObjectDefinition In lista
                If definiciones.ContainsKey(definicion.Id) Then
                    Throw New ConfigurationErrorsException("The object '" & definicion.Id & "' is defined twice.")
                End If
                definiciones.Add(definicion.Id, definicion)
            Next
        End Sub

        Public Function GetObject(ByVal name As String) As Object Implements IApplicationContext.GetObject
            Dim definicion As ObjectDefinition = Nothing
            If name Is Nothing OrElse Not definiciones.TryGetValue(name, definicion) Then
                ' An unknown or null name raises ArgumentException here, where Spring.NET raises
                ' NoSuchObjectDefinitionException.
                Throw New ArgumentException("No object named '" & name & "' is defined.", "name")
            End If
            If Not definicion.Singleton Then
                Return Crear(definicion)
            End If
            SyncLock bloqueo
                Dim instancia As Object = Nothing
                ' Singletons are built on first lookup here; Spring.NET builds non-lazy singletons
                ' when the context starts, so a bad type name surfaces later in this stub.
                If Not singletons.TryGetValue(name, instancia) Then
                    instancia = Crear(definicion)
                    singletons.Add(name, instancia)
                End If
                Return instancia
            End SyncLock
        End Function

        Private Function Crear(ByVal definicion As ObjectDefinition) As Object
            Return Activator.CreateInstance(ResolverTipo(definicion))
        End Function

        Private Function ResolverTipo(ByVal definicion As ObjectDefinition) As Type
            SyncLock bloqueo
                Dim tipo As Type = Nothing
                If tipos.TryGetValue(definicion.Id, tipo) Then
                    Return tipo
                End If
                tipo = Type.GetType(definicion.NombreTipo, False)
                If tipo Is Nothing Then
                    ' A name without its assembly, or an assembly the loader does not probe: look
                    ' in the assemblies already loaded.
                    Dim nombre As String = definicion.NombreTipo.Split(","c)(0).Trim()
                    For Each ensamblado As Assembly In AppDomain.CurrentDomain.GetAssemblies()
                        tipo = ensamblado.GetType(nombre, False)
                        If tipo IsNot Nothing Then
                            Exit For
                        End If
                    Next
                End If
                If tipo Is Nothing Then
                    Throw New ConfigurationErrorsException("The type '" & definicion.NombreTipo & "' of object '" & definicion.Id & "' cannot be loaded.")
                End If
                tipos.Add(definicion.Id, tipo)
                Return tipo
            End SyncLock
        End Function

    End Class

End Namespace
