Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Links between the threats and the scenarios of a study (EstudioAmenazaEscenario), with the
    ''' evaluation of existing protection made on each link.
    ''' </summary>
    Public Class DaoEstudioAmenazaEscenario
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario

        Private Const SelectEstudioAmenazaEscenario As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario, " & _
            " ee.idEscenario, ee.idEstudio, e.descripcionEscenario, e.idEmpresa, eae.idProteccionEmpresa, " & _
            " eae.criterio1, eae.criterio2, eae.criterio3, eae.criterio4 " & _
            " FROM EstudioAmenazaEscenario eae " & _
            " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
            " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario "

        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
            Dim estudioAmenazaEscenario As New DsEstudioAmenazaEscenario
            Dim ds As New DataSet
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            estudioAmenazaEscenario.TblEstudioAmenazaEscenario.Merge(ds.Tables(0))
            Return estudioAmenazaEscenario
        End Function

        Private Function ConsultarPorEstudio(ByVal sql As String, ByVal idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Scenarios of the study that no threat of the study is related to.
        ''' </summary>
        Public Function EscenarioSinAmenaza(ByVal idEstudio As Integer) As DataSet
            Dim sql As String = "SELECT ee.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario " & _
                " FROM EstudioEscenario ee INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaEscenario eae " & _
                "   WHERE eae.idEstudioEscenario = ee.idEstudioEscenario) " & _
                " ORDER BY ee.idEscenario"
            Return ConsultarPorEstudio(sql, idEstudio)
        End Function

        ''' <summary>
        ''' Areas of the study that no threat of the study is related to.
        ''' </summary>
        Public Function AreaOrganizacionalSinAmenaza(ByVal idEstudio As Integer) As DataSet
            Dim sql As String = "SELECT ea.idEstudioArea, ea.idArea, ao.nombreArea " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " WHERE ea.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaArea eaa " & _
                "   WHERE eaa.idEstudioArea = ea.idEstudioArea) " & _
                " ORDER BY ea.idArea"
            Return ConsultarPorEstudio(sql, idEstudio)
        End Function

        Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(idEstudioAmenaza, idEstudioEscenario, db)
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Same lookup on the caller's db, so it sees the links written in the same transaction.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
            Dim sql As String = SelectEstudioAmenazaEscenario & " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza AND eae.idEstudioEscenario = @idEstudioEscenario"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Return Consultar(sql, params, db)
        End Function

        Public Function ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB
            Dim sql As String = SelectEstudioAmenazaEscenario & " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza ORDER BY ee.idEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Return Consultar(sql, params, db)
        End Function

        ''' <summary>
        ''' Clears the existing-protection evaluation of one link (its criteria and the protection
        ''' level it gave), so it has to be evaluated again after its controls changed.
        ''' </summary>
        Public Sub ActualizarCamposDeEvaluacionPE(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ActualizarCamposDeEvaluacionPE
            Dim sql As String = "UPDATE EstudioAmenazaEscenario SET criterio1 = NULL, criterio2 = NULL, criterio3 = NULL, criterio4 = NULL, " & _
                                " idProteccionEmpresa = NULL WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaEscenario(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ContarIdEstudioAmenazaEnEstudioAmenazaEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT COUNT(*) FROM EstudioAmenazaEscenario WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
