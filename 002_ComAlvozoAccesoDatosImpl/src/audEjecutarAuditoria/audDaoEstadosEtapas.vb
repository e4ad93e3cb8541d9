' Finds the highest idMenu below 040408 that a company's study has marked with estado 'T', and
' returns it as a single text column named maximo.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

    Public Class audDaoEstadosEtapas


        Public Function ConsultarMaximopasoTerminadoDesarrolloAuditorias(ByVal idEstudio As Int32, ByVal idEmpresa As Int32) As DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' MAX without GROUP BY always yields one row, so with no matching step maximo is null
            ' rather than the table being empty.
            Dim sql As String = " SELECT CAST(MAX(idMenu) as varchar(100)) as maximo " & _
                                " FROM MenuEstados " & _
                                " WHERE estado='T' " & _
                                " AND idEmpresa=@idEmpresa " & _
                                " AND idEstudio=@idEstudio " & _
                                " AND idMenu < '040408' "
            Dim ds As New DataSet
            Dim pm(1) As CmdParameter
            pm(0) = New CmdParameter("@idEstudio", idEstudio)
            pm(1) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            Return ds

        End Function

    End Class

End Namespace
