Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Colours of the matrix of existing protection against inherent risk: each RiesgoResidual
    ''' cell with the colour of its residual risk level.
    ''' </summary>
    Public Class DaoSemaforo

        ''' <summary>
        ''' One row per cell (ejeX = protection value, ejeY = inherent risk value, color) of the
        ''' values the evaluation method defines. A non-zero ejeX or ejeY keeps only that column or
        ''' row.
        ''' </summary>
        Public Function ConsultarSemaforo(ByVal idMetodo As Integer, ByVal ejeX As Integer, ByVal ejeY As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT DISTINCT rr.valorproteccion AS ejeX, rr.valorriesgoinherente AS ejeY, nr.colorNivel AS color " & _
                " FROM RiesgoResidual rr INNER JOIN NivelRiesgo nr ON nr.idNivel = rr.idNivel " & _
                " WHERE rr.valorproteccion IN (SELECT pe.valorProteccion FROM ProtExistenteRiesgoResidual pe WHERE pe.idmetodo = @idMetodo) " & _
                " AND rr.valorriesgoinherente IN (SELECT ri.valorRiesgoInherente FROM RiesgoInherente ri WHERE ri.idMetodo = @idMetodo) "
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idMetodo", idMetodo)
            params(1) = New CmdParameter("@ejeX", ejeX)
            params(2) = New CmdParameter("@ejeY", ejeY)
            If ejeX <> 0 Then
                sql = sql & " AND rr.valorproteccion = @ejeX "
            End If
            If ejeY <> 0 Then
                sql = sql & " AND rr.valorriesgoinherente = @ejeY "
            End If
            sql = sql & " ORDER BY rr.valorriesgoinherente, rr.valorproteccion"
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

    End Class
End Namespace
