Imports System.IO
Imports Com.Alvozo.LogicaNegocio

Namespace Global.Com.Alvozo.Core.Ayuda

    ''' <summary>
    ''' Temas de la ayuda en línea: cada tema dice la página (y el parámetro) en que se muestra.
    ''' Los temas están en el archivo Ayuda/TemasAyuda.xml del sitio, con el esquema de DsAyuda.
    ''' </summary>
    Public Class SistemaAyuda

        Private Const ARCHIVO_TEMAS As String = "~/Ayuda/TemasAyuda.xml"

        Public Function ConsultarTemasAyuda() As DsAyuda
            Dim temas As New DsAyuda
            Dim ruta As String = HttpContext.Current.Server.MapPath(ARCHIVO_TEMAS)
            If File.Exists(ruta) Then
                temas.ReadXml(ruta)
            End If
            Return temas
        End Function

    End Class

End Namespace
