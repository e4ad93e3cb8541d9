''' <summary>
''' Sends database command timings to Comunes.SysLogger.LogBaseDatos. CmdParameter pairs a name with
''' a value. One LogExecution overload passes the SQL text through as is. The other first calls
''' buildParamsString to append the parameters as comma-separated name=value text.
''' </summary>
Public Class CmdParameter
    Public Name As String
    Public Value As Object

    Public Sub New(ByVal _Name As String, ByVal _value As Object)
        Me.Name = _Name
        Me.Value = _value
    End Sub
End Class
Public Class DatabaseLogger
    Public Shared Sub LogExecution(ByVal SQLText As String, ByVal tiempoInicial As DateTime, ByVal tiempoFinal As DateTime)
        Comunes.SysLogger.LogBaseDatos(SQLText, tiempoInicial, tiempoFinal)
    End Sub

    Public Shared Sub LogExecution(ByVal SQLText As String, ByVal params As CmdParameter(), ByVal tiempoInicial As DateTime, ByVal tiempoFinal As DateTime)
        Dim strNoms As String = SQLText & " " & buildParamsString(params)
        Comunes.SysLogger.LogBaseDatos(strNoms, tiempoInicial, tiempoFinal)
    End Sub

    ''' <summary>
    ''' An empty array yields an empty string. Example: ("Id", 5) and ("Nombre", "x") give Id=5,
    ''' Nombre='x'.
    ''' </summary>
    Public Shared Function buildParamsString(ByVal params As CmdParameter()) As String
        Dim val As Boolean
        Dim isString As Boolean
        Dim dateAux As DateTime

        Dim strNoms As New System.Text.StringBuilder
        Dim strVal As String
        Dim index As Integer = 0

        For Each p As CmdParameter In params
            isString = False
            val = False
            index += 1

            ' Strings and dates are quoted; numbers and other values are not.
            If TypeOf (p.Value) Is String Or TypeOf (p.Value) Is DateTime Then
                isString = True
            End If

            If TypeOf (p.Value) Is DateTime Then
                dateAux = CDate(p.Value)
                ' hh with tt gives 12-hour time, with an AM/PM marker from the current culture.
                strVal = dateAux.ToString("dd/MM/yyyy hh:mm tt")
            Else
                ' A Nothing value fails here, because ToString is called on it.
                strVal = p.Value.ToString
            End If

            ' index starts at 1, so the last parameter equals params.Length and gets no trailing
            ' separator.
            If index < params.Length Then
                val = True
            End If

            strNoms.Append(p.Name).Append("=")
            If isString Then
                strNoms.Append("'")
            End If
            strNoms.Append(strVal)
            If isString Then
                strNoms.Append("'")
            End If
            If val Then
                strNoms.Append(", ")
            End If
        Next

        Return strNoms.ToString
    End Function

End Class
