Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

    ''' <summary>
    ''' Reads rows of PapelesdeTrabajo, and each method returns a DataSet filled by one
    ''' parameterized query.
    ''' </summary>
    Public Class audDaoPapelesTrabajo

        ''' <summary>
        ''' Lists the papers of one stage except a single paper id. It also drops rows whose enlace
        ''' is exactly '~/' or is NULL, since NULL &lt;&gt; '~/' is not true.
        ''' </summary>
        Public Function ConsultarPapelesDeTrabajo(ByVal IdEmpresa As String, ByVal IdEstudio As String, ByVal idEtapa As String, ByVal idPapelNoEste As Integer) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = "  SELECT idPapel,idEtapa,descripcionpapelTrabajo,enlace " &
                  " FROM PapelesdeTrabajo " &
                  " WHERE idEtapa=@idEtapa and idPapel NOT IN (@idPapelNoEste) and enlace <> '~/' "
            params = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEtapa", idEtapa)

            ' @idPapelNoEste carries one integer, so NOT IN acts as a single inequality and
            ' excludes only that id. A paper id that is not in the stage leaves the list whole.
            params(1) = New CmdParameter("@idPapelNoEste", idPapelNoEste)

            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' One paper is looked up by id, and an unknown id gives an empty table.
        ''' </summary>
        Public Function ConsultarPapelesDeTrabajoporid(ByVal Idpapel As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = "  SELECT idPapel,idEtapa,descripcionpapelTrabajo,enlace " &
                  " FROM PapelesdeTrabajo " &
                  " WHERE idpapel=@idpapel "
            params = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idpapel", Idpapel)


            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

    End Class
End Namespace
