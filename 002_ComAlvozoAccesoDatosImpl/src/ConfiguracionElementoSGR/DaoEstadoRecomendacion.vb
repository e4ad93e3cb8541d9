Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' States of the recommendations and treatment actions (EstadoRecomendacion), each with its
    ''' value and description.
    ''' </summary>
    Public Class DaoEstadoRecomendacion
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRecomendacion

        ''' <summary>
        ''' The CAST makes valorRecomendacion reach the typed table as INT, whatever its stored
        ''' type. The WHERE and ORDER BY clauses added below still compare and sort on the stored
        ''' column, not on this alias.
        ''' </summary>
        Private Const SelectEstado As String = "SELECT e.idEstadoAccion, e.idDescripcion, CAST(e.valorRecomendacion AS INT) AS valorRecomendacion FROM EstadoRecomendacion e "

        ''' <summary>
        ''' Opens its own connection, closes it in Finally even when the query throws, and merges
        ''' the first result table into a new DsEstadoRecomendacion.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstadoRecomendacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estado As New DsEstadoRecomendacion
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            estado.TblEstadoRecomendacion.Merge(ds.Tables(0))
            Return estado
        End Function

        ''' <summary>
        ''' The states whose description is the common one or one the company gave, by value.
        ''' </summary>
        Public Function ConsultarEstadoRecomendacionPoridEmpresa(ByVal idEmpresa As Integer) As DsEstadoRecomendacion Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRecomendacion.ConsultarEstadoRecomendacionPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' A state with both a common description and one for this company is returned twice,
            ' once per description.
            Return Consultar(SelectEstado & " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = e.idDescripcion " & _
                             " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY e.valorRecomendacion", params)
        End Function

        Public Function ConsultarEstadoRecomendacionPoridEstadoAccion(ByVal idEstadoAccion As Integer) As DsEstadoRecomendacion Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRecomendacion.ConsultarEstadoRecomendacionPoridEstadoAccion
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstadoAccion", idEstadoAccion)
            ' There is no join here, so the state comes back with no company filter applied.
            Return Consultar(SelectEstado & " WHERE e.idEstadoAccion = @idEstadoAccion", params)
        End Function

        ''' <summary>
        ''' The company's state that has the value.
        ''' </summary>
        Public Function ConsultarEstadoRecomendacionPoridEmpresaAndvalorRecomendacion(ByVal idEmpresa As Integer, ByVal valorRecomendacion As Integer) As DsEstadoRecomendacion Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRecomendacion.ConsultarEstadoRecomendacionPoridEmpresaAndvalorRecomendacion
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorRecomendacion", valorRecomendacion)
            ' The parentheses are required because AND binds tighter than OR. Without them, every
            ' state with a common description would match whatever its value: asking for value 3
            ' would also return common states of value 1.
            Return Consultar(SelectEstado & " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = e.idDescripcion " & _
                             " WHERE (dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa) AND e.valorRecomendacion = @valorRecomendacion", params)
        End Function

        ''' <summary>
        ''' Each row keeps its state; its description and value are replaced.
        ''' </summary>
        Public Sub GuardarEstadoRecomendacion(ByVal estadoRecomendacion As DsEstadoRecomendacion, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRecomendacion.GuardarEstadoRecomendacion
            ' Runs on the caller's IDataBase without closing it, and writes every row whether or
            ' not it changed.
            For Each fila As DsEstadoRecomendacion.TblEstadoRecomendacionRow In estadoRecomendacion.TblEstadoRecomendacion
                Dim params() As CmdParameter = New CmdParameter(2) {}
                ' The indexer sends null columns as DBNull.Value, while idEstadoAccion is read
                ' through the typed property and throws if it is null.
                params(0) = New CmdParameter("@idDescripcion", fila("idDescripcion"))
                params(1) = New CmdParameter("@valorRecomendacion", fila("valorRecomendacion"))
                params(2) = New CmdParameter("@idEstadoAccion", fila.idEstadoAccion)
                db.ExecuteCommand("UPDATE EstadoRecomendacion SET idDescripcion = @idDescripcion, valorRecomendacion = @valorRecomendacion WHERE idEstadoAccion = @idEstadoAccion", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
