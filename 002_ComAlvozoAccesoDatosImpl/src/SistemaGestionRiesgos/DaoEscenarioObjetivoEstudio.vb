Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Control objectives of the scenarios of a study (EscenarioObjetivoEstudio) and the threats
    ''' related to them (EstudioAmenazaObjetivo).
    ''' </summary>
    Public Class DaoEscenarioObjetivoEstudio
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio

        Private Function ConsultarPorEstudio(ByVal sql As String, ByVal params() As CmdParameter) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Threats of the study's scenarios that are related to no control objective of their
        ''' scenario. A non-empty idEstudioEscenario keeps only that scenario.
        ''' </summary>
        Public Function AmenazaSinControlObjetivo(ByVal idEstudio As Integer, ByVal idEstudioEscenario As String) As DataSet
            Dim sql As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioEscenario, ee.idEscenario, ea.idEstudioAmenaza, a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao " & _
                "   WHERE eao.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario) "
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            If idEstudioEscenario <> "" Then
                sql = sql & " AND eae.idEstudioEscenario = @idEstudioEscenario "
                params(1) = New CmdParameter("@idEstudioEscenario", CInt(idEstudioEscenario))
            Else
                params(1) = New CmdParameter("@idEstudioEscenario", DBNull.Value)
            End If
            sql = sql & " ORDER BY eae.idEstudioEscenario, a.idAmenaza"
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' Control objectives of the study's scenarios that no threat is related to.
        ''' </summary>
        Public Function ControlSinAmenazaObjetivo(ByVal idEstudio As Integer) As DataSet
            Dim sql As String = "SELECT eoe.idEscenarioObjetivoEstudio, eoe.idEstudioEscenario, ee.idEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao " & _
                "   WHERE eao.idEscenarioObjetivoEstudio = eoe.idEscenarioObjetivoEstudio) " & _
                " ORDER BY ee.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' The scenarios of the study with their control objectives.
        ''' </summary>
        Public Function ReporteEscenarioObjetivo(ByVal idEstudio As Integer) As DataSet
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio ORDER BY e.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' Same rows as ReporteEscenarioObjetivo, kept to the company's scenarios and objectives.
        ''' </summary>
        Public Function ReporteEscenariosObjetivosControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ReporteEscenariosObjetivosControl
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio AND e.idEmpresa = @idEmpresa AND oc.idEmpresa = @idEmpresa " & _
                " ORDER BY e.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

    End Class
End Namespace
