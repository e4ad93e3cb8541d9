Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Manageability levels of the residual risk (ManejabilidadRiesgoResidual) with their texts.
    ''' </summary>
    Public Class DaoManejabilidadRiesgoResidual
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoManejabilidadRiesgoResidual

        ''' <summary>
        ''' The levels whose text is the common one or one the company gave.
        ''' </summary>
        Public Function ConsultarManejabilidadRiesgoResidualPoridEmpresa(ByVal idEmpresa As Integer) As DsManejabilidadRiesgoResidual Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoManejabilidadRiesgoResidual.ConsultarManejabilidadRiesgoResidualPoridEmpresa
            ' Takes its own database from the locator and closes it in Finally, even when the
            ' query fails.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' A level is returned when its description is shared (no idEmpresa) or belongs to this
            ' company. A level whose description belongs to another company is left out, so the
            ' result can hold fewer rows than the table.
            Dim sql As String = "SELECT m.idManejabilidad, m.idDescripcion, dm.idEmpresa, dm.texto FROM ManejabilidadRiesgoResidual m " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = m.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY m.idManejabilidad"
            Dim manejabilidad As New DsManejabilidadRiesgoResidual
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            manejabilidad.TblManejabilidadRiesgoResidual.Merge(ds.Tables(0))
            Return manejabilidad
        End Function

        ''' <summary>
        ''' Each row keeps its level; the text of the level's description is replaced.
        ''' </summary>
        Public Sub GuardarManejabilidadRiesgoResidual(ByVal manejabilidad As DsManejabilidadRiesgoResidual, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoManejabilidadRiesgoResidual.GuardarManejabilidadRiesgoResidual
            ' Each row's text goes to the description the level points to, which the subquery
            ' finds from idManejabilidad. When that description has no company, the new text is
            ' the one every company reads. The caller's connection is used and not closed; an
            ' empty table writes nothing.
            For Each fila As DsManejabilidadRiesgoResidual.TblManejabilidadRiesgoResidualRow In manejabilidad.TblManejabilidadRiesgoResidual
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@texto", fila("texto"))
                params(1) = New CmdParameter("@idManejabilidad", fila.idManejabilidad)
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = " & _
                                  " (SELECT idDescripcion FROM ManejabilidadRiesgoResidual WHERE idManejabilidad = @idManejabilidad)", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
