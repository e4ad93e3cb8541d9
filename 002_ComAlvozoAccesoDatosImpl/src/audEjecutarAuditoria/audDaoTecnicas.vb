Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    ''' <summary>
    ''' Writes the stage assignment of selected audit techniques.
    ''' </summary>
    Public Class audDaoTecnicas
        ''' <summary>
        ''' Sets the stage on the study's selected techniques. Tipo, idEmpresa and Etapa IS NULL
        ''' only decide which technique ids qualify in the subquery. The update itself is limited by
        ''' idEstudio and to rows whose Etapa is still NULL.
        ''' </summary>
        Public Function ActualizarTecnicaAuditoriaPorEtapa(ByVal idEstudio As Integer, _
                                                    ByVal idEmpresa As Integer, _
                                                    ByVal idEtapa As String, _
                                                    ByVal tipo As String) As String
            Dim Rows As String
            Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = "  UPDATE TecnicasAuditoriaSeleccionada " & _
                                     "    SET Etapa = @idEtapa " & _
                                     " WHERE idEstudio=@idEstudio " & _
                                     " AND Etapa IS NULL " & _
                                     " AND idTecnica in ( " & _
                                     "   SELECT id " & _
                                     "   FROM TecnicasAuditoriaSeleccionada TS" & _
                                     "   INNER JOIN dbo.TecnicaAuditoria T On T.id=TS.idTecnica" & _
                                     "   WHERE Tipo= @Tipo " & _
                                     "   AND idEmpresa=@idEmpresa" & _
                                     "   AND Etapa IS NULL " & _
                                     " ) "

            Dim cp(3) As CmdParameter
            cp(0) = New CmdParameter("@idEstudio", idEstudio)
            cp(1) = New CmdParameter("@idEmpresa", idEmpresa)
            cp(2) = New CmdParameter("@idEtapa", idEtapa)
            cp(3) = New CmdParameter("@Tipo", tipo)

            ' The count from ExecuteNonQuery is returned as text, so 4 updated rows give "4".
            Rows = CStr(idService.ExecuteNonQuery(query, CommandType.Text, cp))

            Return Rows
        End Function
    End Class ' audDaoTecnicas
End Namespace
