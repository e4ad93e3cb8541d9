Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Impact types (TipoImpacto) and the ones each company selected (TipoImpactoEmpresa) to
    ''' grade its loss ranges. Type 1 is the economic impact and is always selected.
    ''' </summary>
    Public Class DaoTipoImpacto

        ''' <summary>
        ''' Every method of this class except GuardaTipoImpactoSeleccionado and the three writes
        ''' reads through this helper. It opens a database service, fills an untyped DataSet and
        ''' closes the service even on error, so callers read the result from Tables(0).
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        Public Function ListarTipoImpacto() As DataSet
            ' An empty parameter array is passed because the helper always forwards one to
            ' ExecuteQuery.
            Return Consultar("SELECT idTipoImpacto, descripcion, detalleDescripcion FROM TipoImpacto ORDER BY idTipoImpacto", New CmdParameter() {})
        End Function

        Public Function ConsultarTipoImpactoPorId(ByVal idTipoImpacto As Integer) As DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            ' The result is an untyped DataSet whose first table is empty when the id does not
            ' exist.
            Return Consultar("SELECT idTipoImpacto, descripcion, detalleDescripcion FROM TipoImpacto WHERE idTipoImpacto = @idTipoImpacto", params)
        End Function

        ''' <summary>
        ''' Substring match on the description.
        ''' </summary>
        Public Function ConsultarTipoImpactoPorNombre(ByVal descripcion As String) As DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@descripcion", descripcion)
            ' The value is wrapped in % wildcards on the server. For example, "ab" matches any
            ' description containing "ab", and an empty string matches every row. Any % or _
            ' inside the value also act as wildcards. A null value makes the whole pattern null,
            ' so nothing matches.
            Return Consultar("SELECT idTipoImpacto, descripcion, detalleDescripcion FROM TipoImpacto WHERE descripcion LIKE '%' + @descripcion + '%' ORDER BY idTipoImpacto", params)
        End Function

        ''' <summary>
        ''' Returns the id of the new impact type.
        ''' </summary>
        Public Function GuardarTipoImpacto(ByVal descripcion As String, ByVal detalle As String) As Integer
            ' Unlike the Guardar methods of the other DAOs, the three writes here open their own
            ' database service and close it. They never share a connection with one the caller
            ' holds.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@descripcion", descripcion)
            params(1) = New CmdParameter("@detalle", detalle)
            Try
                ' The Return sits inside the Try, but the Finally block still closes the
                ' connection before the new id reaches the caller.
                Return CInt(db.ExecuteScalar("INSERT INTO TipoImpacto (descripcion, detalleDescripcion) VALUES (@descripcion, @detalle); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub ActualizarTipoImpacto(ByVal idTipoImpacto As Integer, ByVal descripcion As String, ByVal detalle As String)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            params(1) = New CmdParameter("@descripcion", descripcion)
            params(2) = New CmdParameter("@detalle", detalle)
            Try
                ' The number of affected rows is not reported, so an unknown id passes without any
                ' sign.
                db.ExecuteCommand("UPDATE TipoImpacto SET descripcion = @descripcion, detalleDescripcion = @detalle WHERE idTipoImpacto = @idTipoImpacto", CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

        Public Sub EliminarTipoImpacto(ByVal idTipoImpacto As Integer)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            Try
                ' Only the TipoImpacto row is deleted. This method does not touch the
                ' TipoImpactoEmpresa or RangoPerdidaEmpresa rows of other companies that refer to
                ' the type.
                db.ExecuteCommand("DELETE FROM TipoImpacto WHERE idTipoImpacto = @idTipoImpacto", CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' The impact types the company selected, with their description, in type order (the
        ''' economic one first).
        ''' </summary>
        Public Function TipoImpactoEnRangoPerdida(ByVal idEmpresa As Integer) As DataSet
            ' The INNER JOIN drops any selection whose impact type no longer exists in
            ' TipoImpacto. Only rows with seleccionado = 1 are listed.
            Dim sql As String = "SELECT tie.idTipoImpacto, ti.descripcion, tie.idEmpresa FROM TipoImpactoEmpresa tie " & _
                                " INNER JOIN TipoImpacto ti ON ti.idTipoImpacto = tie.idTipoImpacto " & _
                                " WHERE tie.idEmpresa = @idEmpresa AND tie.seleccionado = 1 ORDER BY tie.idTipoImpacto"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The company's loss ranges of one impact type, as choices (idRango, descripcion). A range
        ''' without a description shows its bounds.
        ''' </summary>
        Public Function CriterioEnRangoPerdida(ByVal idEmpresa As Integer, ByVal idTipoImpacto As Integer) As DataSet
            ' ISNULL falls back to the bounds when the description is null. For example,
            ' valorInicial 1000 and valorFinal 5000 become "1000 - 5000". The ranges are sorted by
            ' their lower bound, and ties are broken by idRango.
            Dim sql As String = "SELECT rp.idRango, ISNULL(rp.descripcion, CONVERT(VARCHAR, rp.valorInicial) + ' - ' + CONVERT(VARCHAR, rp.valorFinal)) AS descripcion " & _
                                " FROM RangoPerdidaEmpresa rp WHERE rp.idEmpresa = @idEmpresa AND rp.idTipoImpacto = @idTipoImpacto " & _
                                " ORDER BY rp.valorInicial, rp.idRango"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Marks (1) or unmarks (0) an impact type for the company. A type can be marked only when
        ''' the company has configured it and has loss ranges for it; the number of rows changed is
        ''' returned, so 0 means it is not configured.
        ''' </summary>
        Public Function GuardaTipoImpactoSeleccionado(ByVal idEmpresa As Integer, ByVal idTipoImpacto As Integer, ByVal seleccionado As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "UPDATE TipoImpactoEmpresa SET seleccionado = @seleccionado " & _
                                " WHERE idEmpresa = @idEmpresa AND idTipoImpacto = @idTipoImpacto "
            ' The EXISTS guard is added only when marking. Unmarking a type always applies to the
            ' company's existing row, even when that type has no ranges.
            If seleccionado = 1 Then
                sql = sql & " AND EXISTS (SELECT 1 FROM RangoPerdidaEmpresa rp WHERE rp.idEmpresa = @idEmpresa AND rp.idTipoImpacto = @idTipoImpacto)"
            End If
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            params(2) = New CmdParameter("@seleccionado", seleccionado)
            Try
                ' ExecuteNonQuery gives the number of rows updated. It is 1 when the pair's row
                ' exists (and, when marking, when it has ranges), and 0 otherwise. Unmarking a
                ' pair that has no row also returns 0.
                Return db.ExecuteNonQuery(sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
