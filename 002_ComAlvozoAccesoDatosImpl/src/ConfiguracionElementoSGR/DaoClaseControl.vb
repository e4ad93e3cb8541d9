Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Classes of the controls (ClaseControl), each with its value and text.
    ''' </summary>
    Public Class DaoClaseControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoClaseControl

        ''' <summary>
        ''' The classes whose text is the common one or one the company gave, highest value first.
        ''' </summary>
        Public Function ConsultarClaseControlPoridEmpresa(ByVal idEmpresa As Integer) As DsClaseControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoClaseControl.ConsultarClaseControlPoridEmpresa
            ' The join takes each class's text from DescripcionModificada. The condition keeps
            ' rows with no company alongside rows of the given company, and each matching
            ' description row yields its own result row. The connection is closed in Finally.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT cc.idClase, dm.idEmpresa, dm.texto, cc.valorClase FROM ClaseControl cc " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = cc.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY cc.valorClase DESC"
            Dim clase As New DsClaseControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            ' Copies the first result table into TblClaseControl, sorted by valorClase from
            ' highest to lowest.
            clase.TblClaseControl.Merge(ds.Tables(0))
            Return clase
        End Function

        ''' <summary>
        ''' Each row keeps its class; its value is replaced, and its text when the row has one.
        ''' </summary>
        Public Sub GuardarClaseControl(ByVal clase As DsClaseControl, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoClaseControl.GuardarClaseControl
            ' Every row of the table is written, changed or not, on the caller's db. An empty
            ' table writes nothing.
            For Each fila As DsClaseControl.TblClaseControlRow In clase.TblClaseControl
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@valorClase", fila("valorClase"))
                params(1) = New CmdParameter("@idClase", fila.idClase)
                ' The untyped indexer lets a null valorClase be stored as NULL.
                db.ExecuteCommand("UPDATE ClaseControl SET valorClase = @valorClase WHERE idClase = @idClase", CommandType.Text, params)
                If Not fila.IstextoNull Then
                    Dim paramsTexto() As CmdParameter = New CmdParameter(1) {}
                    paramsTexto(0) = New CmdParameter("@texto", fila.texto)
                    paramsTexto(1) = New CmdParameter("@idClase", fila.idClase)
                    ' The subquery finds the class's idDescripcion. Every DescripcionModificada
                    ' row with that id gets the new text, whatever its idEmpresa.
                    db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = " & _
                                      " (SELECT idDescripcion FROM ClaseControl WHERE idClase = @idClase)", CommandType.Text, paramsTexto)
                End If
            Next
        End Sub

    End Class
End Namespace
