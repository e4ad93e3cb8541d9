Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Audit trail of the changes made to the company's tables (RastroCambios): one row per
    ''' inserted, updated or deleted record, with the user the record carried (idUsuario).
    ''' </summary>
    Public Class DaoRastrosCambios
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoRastrosCambios

        Public Function ConsultarCambiosEnTabla(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoRastrosCambios.ConsultarCambiosEnTabla
            Return ConsultarCambios(parametrosConsultaCambios, False)
        End Function

        ''' <summary>
        ''' The changes of the table (of every table when none is given) in the company, oldest first, filtered by operation when one is
        ''' given, by the date range (both days included) when opcionPorFecha is set and by the
        ''' users of idsUsuarios (ids separated by commas) when opcionPorUsuario is set. porEstudio
        ''' keeps the changes of the study idEstudio; otherwise only those outside any study.
        ''' </summary>
        Friend Function ConsultarCambios(ByVal parametrosConsultaCambios As DsConsultaCambios, ByVal porEstudio As Boolean) As DataSet
            Dim fila As DsConsultaCambios.TblConsultaCambiosRow = parametrosConsultaCambios.TblConsultaCambios(0)
            Dim sql As String = "SELECT rc.nombreTabla, rc.fechaCambio, rc.tipoOperacion, (u.nombreUsuario + ' ' + u.apellidoUsuario) AS usuario, rc.idRegistro, " & _
                                " rc.valoresAnteriores, rc.valoresNuevos FROM RastroCambios rc LEFT JOIN Usuario u ON u.idUsuario = rc.idUsuario " & _
                                " WHERE rc.idEmpresa = @idEmpresa "
            Dim params As New List(Of CmdParameter)
            params.Add(New CmdParameter("@idEmpresa", fila.idEmpresa))
            If Not fila.IsnombreTablaNull Then
                sql = sql & " AND rc.nombreTabla = @nombreTabla "
                params.Add(New CmdParameter("@nombreTabla", fila.nombreTabla))
            End If
            If porEstudio Then
                sql = sql & " AND rc.idEstudio = @idEstudio "
                params.Add(New CmdParameter("@idEstudio", fila.idEstudio))
            Else
                sql = sql & " AND rc.idEstudio IS NULL "
            End If
            If Not fila.IstipoOperacionNull AndAlso fila.tipoOperacion.Trim() <> "" Then
                sql = sql & " AND rc.tipoOperacion = @tipoOperacion "
                params.Add(New CmdParameter("@tipoOperacion", fila.tipoOperacion.Trim()))
            End If
            If Not fila.IsopcionPorFechaNull AndAlso fila.opcionPorFecha Then
                sql = sql & " AND rc.fechaCambio >= @fechaDe AND rc.fechaCambio < @fechaSiguiente "
                params.Add(New CmdParameter("@fechaDe", fila.fechaDe.Date))
                params.Add(New CmdParameter("@fechaSiguiente", fila.fechaHasta.Date.AddDays(1)))
            End If
            If Not fila.IsopcionPorUsuarioNull AndAlso fila.opcionPorUsuario AndAlso Not fila.IsidsUsuariosNull Then
                Dim nombres As New List(Of String)
                For Each valor As String In fila.idsUsuarios.Split(","c)
                    Dim idUsuario As Integer
                    If Integer.TryParse(valor.Trim(), idUsuario) Then
                        nombres.Add("@idUsuario" & nombres.Count)
                        params.Add(New CmdParameter(nombres(nombres.Count - 1), idUsuario))
                    End If
                Next
                If nombres.Count > 0 Then
                    sql = sql & " AND rc.idUsuario IN (" & String.Join(", ", nombres.ToArray()) & ") "
                End If
            End If
            sql = sql & " ORDER BY rc.fechaCambio, rc.idRastroCambios"
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params.ToArray())
            Finally
                db.Close()
            End Try
            Return ds
        End Function

    End Class
End Namespace
