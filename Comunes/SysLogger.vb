Imports System.Diagnostics

''' <summary>
''' The application's log, written through System.Diagnostics.Trace (the configuration's trace
''' listeners decide where it goes).
''' </summary>
Public NotInheritable Class SysLogger

    ''' <summary>One executed SQL text and how long it took.</summary>
    Public Shared Sub LogBaseDatos(ByVal texto As String, ByVal tiempoInicial As DateTime, ByVal tiempoFinal As DateTime)
        Trace.WriteLine(String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} ({1} ms) {2}", tiempoInicial, CLng((tiempoFinal - tiempoInicial).TotalMilliseconds), texto), "BaseDatos")
    End Sub

    ''' <summary>An unhandled or caught error, with its inner exceptions and stack.</summary>
    Public Shared Sub LogException(ByVal ex As Exception)
        If ex Is Nothing Then
            Return
        End If
        Trace.TraceError("{0:yyyy-MM-dd HH:mm:ss.fff} {1}", DateTime.Now, ex.ToString())
    End Sub

End Class
