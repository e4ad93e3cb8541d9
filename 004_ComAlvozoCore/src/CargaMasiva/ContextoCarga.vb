Namespace CargaMasiva
''' <summary>
''' Datos de una carga que no vienen en el archivo
''' </summary>
Public Class ContextoCarga
    ''' <summary>
    ''' Hoja del libro de Excel que se carga
    ''' </summary>
    Public Property NombreHojaExcel As String
End Class
End Namespace
