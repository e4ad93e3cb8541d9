' Finds the control objectives linked to one threat within a study by following the study's
' threat, scenario and objective tables, and returns them as a DataSet ordered by threat id.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoObjetivosControlE6

    ''' <summary>
    ''' The implicit joins run Amenaza, EstudioAmenaza, EstudioAmenazaEscenario,
    ''' EstudioAmenazaObjetivo, EscenarioobjetivoEstudio, EscenarioObjetivo and then
    ''' objetivocontrol. Only a threat with seleccion=1 in the study contributes, so an unselected
    ''' threat returns no rows. With no DISTINCT, an objective reached through two scenarios appears
    ''' twice.
    ''' </summary>
    Public Function ObjetivosdeControlporAmenaza(ByVal IdEstudio As Integer, ByVal idAmenaza As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        sqlComando = "  SELECT a.idAmenaza, a.descripcionAmenaza, o.idObjetivo,o.descripcionObjetivo " & _
                " FROM Amenaza a,EstudioAmenazaObjetivo eao,EstudioAmenazaEscenario eae," & _
                " EstudioAmenaza ea ,EscenarioobjetivoEstudio  eoe, EscenarioObjetivo eo ," & _
                " objetivocontrol o " & _
                " WHERE ea.idEstudio=@idEstudio " & _
                " and a.idAmenaza=@idAmenaza " & _
                " AND eao.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario " & _
                " AND eae.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                " AND ea.seleccion=1 " & _
                " AND ea.idAmenaza = a.idAmenaza " & _
                " and eoe.idEscenarioObjetivoEstudio= eao.idEscenarioObjetivoEstudio " & _
                " and eo.idEscenarioObjetivo=eoe.idEscenarioObjetivo " & _
                " and o.idObjetivo=eo.idObjetivo " & _
                " ORDER BY a.idAmenaza "

        dsDatos = New DataSet
        parameters = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idAmenaza", idAmenaza)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function


End Class
End Namespace
