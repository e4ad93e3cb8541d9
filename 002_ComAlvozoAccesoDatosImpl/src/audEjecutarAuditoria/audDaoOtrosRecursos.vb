' Reads and writes rows of the otroscostos table, the extra costs tied to one company and one
' study. It can also copy planned costs from OtrosGastosInternas into that table. Each method gets
' its database service from LocalizadorAccesoDatos and runs one parameterised SQL statement. Reads
' fill a new DataSet and return it. Writes return the value of ExecuteNonQuery, or -1 after any
' exception, and close the connection in Finally. ConsultarsiExistenOtrosRecursosdePlaneacion uses
' the same SELECT that InsertarOtrosRecursosDesdePlaneacion inserts from, so it previews the rows
' that copy would add.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria

    Public Class audDaoOtrosRecursos

        Public Function ConsultarOtrosRecursos(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The database computes preciototal for each row, so it is not a stored column: a
            ' preciounidad of 12.50 with a cantidad of 4 gives 50.00.
            Dim sqlQuery As String = "SELECT idCosto,descripcion, fechaconsumo,preciounidad,cantidad, preciounidad*cantidad as preciototal FROM otroscostos WHERE idEmpresa= @idEmpresa AND idEstudio=@idEstudio "
            Dim dt As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text, params)
            Return dt
        End Function

        ''' <summary>
        ''' Returns the same columns as ConsultarOtrosRecursos, but selects by cost id alone with no
        ''' company or study condition.
        ''' </summary>
        Public Function ConsultarOtrosRecursosporId(ByVal idCosto As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlQuery As String = "SELECT idCosto,descripcion, fechaconsumo,preciounidad,cantidad, preciounidad*cantidad as preciototal FROM otroscostos  " & _
            " WHERE idCosto= @idCosto"
            Dim dt As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idCosto", idCosto)
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text, params)
            Return dt
        End Function

        Public Function InsertarOtrosRecursos(ByVal descripcion As String, ByVal fechaconsumo As Date, ByVal preciounidad As Decimal, ByVal cantidad As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sqlQuery As String = "INSERT INTO otroscostos (idEmpresa, idEstudio, descripcion, FechaConsumo, precioUnidad, Cantidad)" & _
            "VALUES (@idEmpresa, @idEstudio, @descripcion, @fechaconsumo, @preciounidad, @cantidad)"
            ' Any exception is swallowed and reported as -1, so callers must check the returned
            ' number rather than catch an error.
            Try
                Dim params(5) As CmdParameter
                params(0) = New CmdParameter("@descripcion", descripcion)
                params(1) = New CmdParameter("@fechaconsumo", fechaconsumo)
                params(2) = New CmdParameter("@preciounidad", preciounidad)
                params(3) = New CmdParameter("@cantidad", cantidad)

                params(4) = New CmdParameter("@idEstudio", idEstudio)
                params(5) = New CmdParameter("@idEmpresa", idEmpresa)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                ' Finally runs after the Return value has been computed, so the connection is
                ' closed on both the success path and the failure path.
                db.Close()
            End Try
        End Function

        Public Function ConsultarsiExistenOtrosRecursosdePlaneacion(ByVal IdEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Each of the three subqueries reads the study's row in INT_AuditoriaEstudio, so a
            ' planning row matches only when its work id, company and fiscal year all agree with
            ' that study. If the study has no such row, the subqueries yield NULL and nothing
            ' matches. If it has several rows, the scalar subqueries raise an error. @idEstudio is
            ' echoed back as a column and GETDATE() supplies fechaConsumo, so the result already
            ' has the shape of an otroscostos row.
            Dim sqlQuery As String = " SELECT idEmpresa,@idEstudio as idEstudio,NombreConcepto,GETDATE() as fechaConsumo, costounitario,Cantidad FROM  OtrosGastosInternas WHERE idTrabajoAuditoria= " & _
            vbTab & "(SELECT idTrabajo " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio)" & _
            " AND idEmpresa=  " & _
            vbTab & "(SELECT idEmpresa " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio)" & _
            " AND annoFiscal=  " & _
            vbTab & "(SELECT annoFiscal " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio) "
            Dim dt As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text, params)
            Return dt
        End Function

        Public Function InsertarOtrosRecursosDesdePlaneacion(ByVal idEstudio As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' One INSERT ... SELECT copies every matching planning row. The count reports how many
            ' were copied, and zero when the study has no planned costs. Nothing here checks for
            ' rows already in otroscostos, so calling it twice copies the same concepts twice.
            Dim sqlQuery As String = "INSERT INTO otroscostos (idEmpresa, idEstudio, descripcion, FechaConsumo, precioUnidad, Cantidad) " & _
            "SELECT idEmpresa,@idEstudio as idEstudio,NombreConcepto,GETDATE() as fechaConsumo, costounitario,Cantidad FROM  OtrosGastosInternas WHERE idTrabajoAuditoria= " & _
            vbTab & "(SELECT idTrabajo " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio)" & _
            " AND idEmpresa=  " & _
            vbTab & "(SELECT idEmpresa " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio)" & _
            " AND annoFiscal=  " & _
            vbTab & "(SELECT annoFiscal " & _
            vbTab & "FROM INT_AuditoriaEstudio " & _
            vbTab & "WHERE idEstudio= @idEstudio) "

            Try
                Dim params(0) As CmdParameter
                params(0) = New CmdParameter("@idEstudio", idEstudio)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        Public Function ActualizarOtrosRecursos(ByVal idCosto As Integer, ByVal descripcion As String, ByVal fechaconsumo As Date, ByVal preciounidad As Decimal, ByVal cantidad As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The WHERE clause also requires idEmpresa and idEstudio, so a cost id that belongs to
            ' another company or study matches no row and nothing changes.
            Dim sqlQuery As String = "UPDATE otroscostos SET descripcion = @descripcion , fechaconsumo = @fechaconsumo , preciounidad = @preciounidad , cantidad = @cantidad WHERE idCosto = @idCosto AND idEmpresa = @idEmpresa AND idEstudio = @idEstudio "
            Try
                Dim params(6) As CmdParameter
                params(0) = New CmdParameter("@descripcion", descripcion)
                ' The time of day is dropped before saving: a value carrying 15:30 is stored as
                ' midnight of the same day. InsertarOtrosRecursos passes its date through
                ' unchanged.
                params(1) = New CmdParameter("@fechaconsumo", New Date(Year(fechaconsumo), Month(fechaconsumo), Day(fechaconsumo)))
                params(2) = New CmdParameter("@preciounidad", preciounidad)
                params(3) = New CmdParameter("@cantidad", cantidad)

                params(4) = New CmdParameter("@idEstudio", idEstudio)
                params(5) = New CmdParameter("@idEmpresa", idEmpresa)
                params(6) = New CmdParameter("@idCosto", idCosto)


                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function

        Public Function EliminarOtroRecursoporId(ByVal idCosto As String) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Deletes by cost id alone, without the company and study checks that the update
            ' applies.
            Dim sqlQuery = "DELETE FROM otrosCostos WHERE idCosto=@idCosto "
            Try
                Dim params(0) As CmdParameter
                params(0) = New CmdParameter("@idCosto", idCosto)
                Return db.ExecuteNonQuery(sqlQuery, CommandType.Text, params)
            Catch ex As Exception
                Return -1
            Finally
                db.Close()
            End Try
        End Function
    End Class
End Namespace
