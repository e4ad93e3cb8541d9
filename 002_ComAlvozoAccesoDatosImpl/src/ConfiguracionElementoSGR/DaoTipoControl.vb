Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Types of the controls (TipoControl) with their texts.
    ''' </summary>
    Public Class DaoTipoControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoTipoControl

        Public Function ConsultarTipoControl() As DsTipoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoTipoControl.ConsultarTipoControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The inner join keeps only types whose idDescripcion has a DescripcionModificada row,
            ' so a type without text is left out. Ordering by idTipo keeps the list in a stable
            ' order.
            Dim sql As String = "SELECT tc.idTipo, dm.texto FROM TipoControl tc " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = tc.idDescripcion ORDER BY tc.idTipo"
            Dim tipo As New DsTipoControl
            Dim ds As New DataSet
            Try
                ' No parameters are needed. Finally closes the locator's connection even if the
                ' query fails.
                db.ExecuteQuery(ds, sql, CommandType.Text)
            Finally
                db.Close()
            End Try
            tipo.TblTipoControl.Merge(ds.Tables(0))
            Return tipo
        End Function

    End Class
End Namespace
