Imports System.Data

' Los controles enlazados del sitio (Web.config los pone en lugar de los de System.Web con tagMapping).
' Mono enlaza un origen IEnumerable antes de mirar si es IListSource, y las tablas tipadas son las dos
' cosas: enlazaría sus DataRow y no la vista de la tabla, como hace .NET. Aquí la tabla entra por su vista.
Friend Module Enlace

    Public Function Vista(ByVal origen As Object) As Object
        If TypeOf origen Is DataTable Then
            Return CType(origen, DataTable).DefaultView
        End If
        Return origen
    End Function

End Module

Public Class GridViewEnlazado
    Inherits GridView

    Public Overrides Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            MyBase.DataSource = Vista(value)
        End Set
    End Property

End Class

Public Class DropDownListEnlazado
    Inherits DropDownList

    Public Overrides Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            MyBase.DataSource = Vista(value)
        End Set
    End Property

End Class

Public Class CheckBoxListEnlazado
    Inherits CheckBoxList

    Public Overrides Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            MyBase.DataSource = Vista(value)
        End Set
    End Property

End Class

Public Class RadioButtonListEnlazado
    Inherits RadioButtonList

    Public Overrides Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            MyBase.DataSource = Vista(value)
        End Set
    End Property

End Class
