' Data access for the CifrasCriticas table: two lookups return a DataSet, and delete, insert and
' update return an Integer. Each method gets an IDataBase from LocalizadorAccesoDatos, builds SQL
' text with named @ parameters and runs it through ExecuteQuery or ExecuteNonQuery. The two
' lookups have no Try block, so their exceptions reach the caller. The three write methods catch
' every exception, return -1 and call dao.Close in Finally.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoCifrasCriticas

        Public Function ConsultarCifrasCriticas(ByVal IdEstudio As String, ByVal IdEmpresa As String) As DataSet

            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = " SELECT idCifra, descripcion, detalle, tipoDato, idEstudio, idEmpresa " &
                    "FROM CifrasCriticas " &
                    " WHERE IdEmpresa = @idEmpresa " &
                    " AND idEstudio = @idEstudio   " &
                ""

            ' VB array bounds are upper indexes, so (1) gives two slots, 0 and 1.
            params = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)

            Return ds

        End Function

        ''' <summary>
        ''' Filters only on the id, not on company or study. If no row matches, the returned DataSet
        ''' holds an empty table.
        ''' </summary>
        Public Function ConsultarCifrasCriticasporId(ByVal IdCiFra As String) As DataSet

            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = " SELECT idCifra, descripcion, detalle, tipoDato, idEstudio, idEmpresa " &
                    "FROM CifrasCriticas " &
                    " WHERE IdCifra = @idCifra   " &
                ""

            ' An upper bound of 0 gives a single slot.
            params = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idCifra", IdCiFra)
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)

            Return ds

        End Function

        ''' <summary>
        ''' Returns the affected row count: 1 when the id existed, 0 when it did not, and -1 when
        ''' the command throws.
        ''' </summary>
        Public Function EliminarCifraCriticaporId(ByVal IdCifraCritica As String) As Integer
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String

            ' The pieces join to "DELETE FROM CifrasCriticas WHERE IdCifra= @idCifra ".
            sql = "DELETE" & " " & "FROM" & " " & "CifrasCriticas" & " " & "WHERE" & " " & "IdCifra=" & " " & "@idCifra" & " "

            Try
                Dim params As CmdParameter()
                params = New CmdParameter(0) {}
                params(0) = New CmdParameter("@idCifra", IdCifraCritica)
                Return dao.ExecuteNonQuery(sql, CommandType.Text, params)
            Catch
                Return -1
            Finally
                dao.Close()
            End Try

        End Function

        Public Function InsertarCifraCritica(ByVal descripcion As String, ByVal detalle As String, ByVal tipoDato As String, ByVal idEstudio As String, ByVal idEmpresa As String) As Integer
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The batch inserts the row and then selects SCOPE_IDENTITY(), the identity created in
            ' this scope. ExecuteQuery is used instead of ExecuteNonQuery so that value can be
            ' read back.
            sql = "INSERT" & " INTO cifrasCriticas" & " " &
                  "(descripcion, detalle, tipoDato, idEstudio, idEmpresa)" &
                  "VALUES" & " " &
                  "(@descripcion,@detalle,@tipodato,@idEstudio,@idEmpresa);" &
                  "SELECT SCOPE_IDENTITY();"

            Try
                Dim params As CmdParameter()
                ' Five slots, indexes 0 to 4. The order differs from the SQL, which is fine
                ' because binding is by name.
                params = New CmdParameter(4) {}
                params(0) = New CmdParameter("@idEmpresa", idEmpresa)
                params(1) = New CmdParameter("@idEstudio", idEstudio)
                params(2) = New CmdParameter("@tipodato", tipoDato)
                params(3) = New CmdParameter("@detalle", detalle)
                params(4) = New CmdParameter("@descripcion", descripcion)
                ' -1 is returned when the statement throws, so callers can tell a failure from
                ' a new id. The connection is closed in Finally on both paths.
                Dim ds As New DataSet
                dao.ExecuteQuery(ds, sql, CommandType.Text, params)
                ' The new id is in the first column of the first row. For example, a generated
                ' identity of 42 returns 42. A DBNull or a missing table makes this line throw,
                ' which also returns -1.
                Return Convert.ToInt32(ds.Tables(0).Rows(0)(0))
            Catch
                Return -1
            Finally
                dao.Close()
            End Try

        End Function

        ''' <summary>
        ''' idEmpresa is an Integer here but a String in the other methods. The WHERE clause needs
        ''' all three keys, so an id under a different company or study updates 0 rows.
        ''' </summary>
        Public Function ActualizarCifraCritica(ByVal idEmpresa As Integer, ByVal idEstudio As String, ByVal IdCifra As String, ByVal descripcion As String, ByVal detalle As String, ByVal tipo As String) As Integer

            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            sql = "UPDATE cifrasCriticas" & " " &
                  "SET" & " " &
                  "descripcion = @descripcion" & " , " &
                  "detalle=  @detalle" & " , " &
                  "tipoDato= @tipo" & "  " &
                  "WHERE" & " " &
                  "IdCifra = @idCifra" & " " &
                  "AND idEmpresa = @idEmpresa  " &
                  "AND idEstudio = @idEstudio "

            Try
                Dim params As CmdParameter()
                ' Six slots for the six named parameters.
                params = New CmdParameter(5) {}
                params(0) = New CmdParameter("@idEmpresa", idEmpresa)
                params(1) = New CmdParameter("@idEstudio", idEstudio)
                params(2) = New CmdParameter("@idCifra", IdCifra)
                params(3) = New CmdParameter("@detalle", detalle)
                params(4) = New CmdParameter("@descripcion", descripcion)
                params(5) = New CmdParameter("@tipo", tipo)
                Return dao.ExecuteNonQuery(sql, CommandType.Text, params)
            Catch
                Return -1
            Finally
                dao.Close()
            End Try


        End Function
    End Class

End Namespace
