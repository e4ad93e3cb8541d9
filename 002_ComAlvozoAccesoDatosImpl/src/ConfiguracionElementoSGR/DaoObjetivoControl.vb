Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Control objectives of the company (ObjetivoControl).
    ''' </summary>
    Public Class DaoObjetivoControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl

        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsObjetivoControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim objetivo As New DsObjetivoControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            objetivo.TblObjetivoControl.Merge(ds.Tables(0))
            Return objetivo
        End Function

        Public Function ConsultarObjetivoControlPoridObjetivo(ByVal idObjetivo As Integer) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridObjetivo
            Dim sql As String = "SELECT idObjetivo, idEmpresa, descripcionObjetivo, detalleObjetivo FROM ObjetivoControl WHERE idObjetivo = @idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idObjetivo", idObjetivo)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The company's objectives whose description contains the text.
        ''' </summary>
        Public Function ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(ByVal idEmpresa As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo
            Dim sql As String = "SELECT idObjetivo, idEmpresa, descripcionObjetivo, detalleObjetivo FROM ObjetivoControl " & _
                                " WHERE idEmpresa = @idEmpresa AND descripcionObjetivo LIKE '%' + @descripcionObjetivo + '%' ORDER BY idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionObjetivo", descripcionObjetivo)
            Return Consultar(sql, params)
        End Function

    End Class
End Namespace
