Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Inherent risk levels of the company's evaluation method with their colour and meaning.
    ''' </summary>
    Public Class DaoCriticidad
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad

        ''' <summary>
        ''' Every inherent risk level with its colour and the common text of its meaning.
        ''' </summary>
        Public Function ConsultarNivelesRiesgo() As DsCriticidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad.ConsultarNivelesRiesgo
            ' The connection comes from the service locator on each call, and this method closes
            ' it itself, so the caller passes no db.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Levels come from every evaluation method, with no filter by company or method. The
            ' scalar subquery keeps only descriptions whose DescripcionModificada has no
            ' idEmpresa. Of those it takes the one on the lowest idRiesgoInherenteEmpresa, so each
            ' level gets one common text, and a level with no such row gets NULL. The CAST turns
            ' the stored value into an integer before it reaches the typed table.
            Dim sql As String = "SELECT CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, nr.colorNivel, " & _
                                " (SELECT TOP 1 dm.texto FROM RiesgoInherenteEmpresa rie INNER JOIN DescripcionModificada dm ON dm.idDescripcion = rie.idDescripcion " & _
                                " WHERE rie.idRiesgo = ri.idRiesgo AND dm.idEmpresa IS NULL ORDER BY rie.idRiesgoInherenteEmpresa) AS significadoRiesgoInherente " & _
                                " FROM RiesgoInherente ri INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel ORDER BY ri.valorRiesgoInherente"
            Dim criticidad As New DsCriticidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text)
            Finally
                ' Closing in Finally releases the connection even when the query throws; the
                ' exception still reaches the caller, and the merge below is skipped.
                db.Close()
            End Try
            ' DataTable.Merge copies the untyped result into the typed table by column name, and
            ' any result column the typed schema lacks is added to it.
            criticidad.TblCriticidad.Merge(ds.Tables(0))
            Return criticidad
        End Function

        ''' <summary>
        ''' Returns one row per inherent level of the company's method, ordered by value. All joins
        ''' are inner, so a level is left out when it has no RiesgoInherenteEmpresa row for this
        ''' company or its description is missing. An unknown idEmpresa gives an empty table.
        ''' </summary>
        Public Function ObtenerColorAndSignificadoRiesgoInherente(ByVal idEmpresa As Integer) As DsCriticidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad.ObtenerColorAndSignificadoRiesgoInherente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, nr.colorNivel, dm.texto AS significadoRiesgoInherente " & _
                                " FROM Empresa e " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idMetodo = e.idMetodo " & _
                                " INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
                                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = e.idEmpresa " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = rie.idDescripcion " & _
                                " WHERE e.idEmpresa = @idEmpresa ORDER BY ri.valorRiesgoInherente"
            ' New CmdParameter(0) {} gives an array of one element, because the number in brackets
            ' is the upper index, not the length.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim criticidad As New DsCriticidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            criticidad.TblCriticidad.Merge(ds.Tables(0))
            Return criticidad
        End Function

        ''' <summary>
        ''' Colour, value and meaning of the inherent risk in one cell (probability and impact values)
        ''' of the company's evaluation method.
        ''' </summary>
        Public Function ObtenerColorSemaforoRiesgoInherente(ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer, ByVal idEmpresa As Integer) As DsCriticidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad.ObtenerColorSemaforoRiesgoInherente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The cell is found by the probability and impact values, not their ids. With
            ' valorProbabilidad 3 and valorImpacto 4, only Criticidad rows joined to the
            ' Probabilidad of value 3 and the Impacto of value 4 count, and only if their risk
            ' belongs to the company's method. The description joins are LEFT, so a cell still
            ' returns its value and colour when the company has no description, with
            ' significadoRiesgoInherente NULL.
            Dim sql As String = "SELECT CAST(ri.valorRiesgoInherente AS INT) AS valorRiesgoInherente, nr.colorNivel, dm.texto AS significadoRiesgoInherente " & _
                                " FROM Criticidad c " & _
                                " INNER JOIN Probabilidad p ON p.idProbabilidad = c.idProbabilidad " & _
                                " INNER JOIN Impacto i ON i.idImpacto = c.idImpacto " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = c.idRiesgo " & _
                                " INNER JOIN Empresa e ON e.idMetodo = ri.idMetodo " & _
                                " INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
                                " LEFT JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = e.idEmpresa " & _
                                " LEFT JOIN DescripcionModificada dm ON dm.idDescripcion = rie.idDescripcion " & _
                                " WHERE e.idEmpresa = @idEmpresa AND p.valorProbabilidad = @valorProbabilidad AND i.valorImpacto = @valorImpacto"
            ' Three elements, one per placeholder; each name must match its placeholder in the SQL
            ' text.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            params(2) = New CmdParameter("@valorImpacto", valorImpacto)
            Dim criticidad As New DsCriticidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            criticidad.TblCriticidad.Merge(ds.Tables(0))
            Return criticidad
        End Function

    End Class
End Namespace
