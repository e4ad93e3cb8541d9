Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Cost ranges of the controls of each company (CostoControl): each factor has a meaning and
    ''' the bounds the company gives it.
    ''' </summary>
    Public Class DaoCostoControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl

        ''' <summary>
        ''' Columns appended to by the reads below; their names must match TblCostoControl for
        ''' Merge.
        ''' </summary>
        Private Const SelectCosto As String = "SELECT idFactorCostoControl, idEmpresa, significadoCosto, valorInicial, valorFinal FROM CostoControl "

        ''' <summary>
        ''' New connection per call, closed in Finally, with the first result table copied into a
        ''' new DsCostoControl.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsCostoControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim costo As New DsCostoControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            costo.TblCostoControl.Merge(ds.Tables(0))
            Return costo
        End Function

        Public Function ConsultarCostoControles() As DsCostoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl.ConsultarCostoControles
            ' An empty parameter array runs the plain query over every company, grouped by company
            ' and then by start value.
            Return Consultar(SelectCosto & " ORDER BY idEmpresa, valorInicial", New CmdParameter() {})
        End Function

        Public Function ConsultarDatosCostoControl(ByVal idFactorCostoControl As Integer) As DsCostoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl.ConsultarDatosCostoControl
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFactorCostoControl", idFactorCostoControl)
            ' Lookup by factor key only.
            Return Consultar(SelectCosto & " WHERE idFactorCostoControl = @idFactorCostoControl", params)
        End Function

        Public Function ConsultarRangoCostoControlPoridEmpresa(ByVal idEmpresa As Integer) As DsCostoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl.ConsultarRangoCostoControlPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Returns the company's ranges in ascending start value.
            Return Consultar(SelectCosto & " WHERE idEmpresa = @idEmpresa ORDER BY valorInicial", params)
        End Function

        Public Function ConsultarRangoCostoControlPoridEmpresaAndValorInicialAndValorFinal(ByVal idEmpresa As Integer, ByVal valorInicial As Decimal, ByVal valorFinal As Decimal) As DsCostoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl.ConsultarRangoCostoControlPoridEmpresaAndValorInicialAndValorFinal
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorInicial", valorInicial)
            params(2) = New CmdParameter("@valorFinal", valorFinal)
            ' Exact equality on both decimal bounds. Example: bounds 0 and 1000 match only a row
            ' stored with exactly 0 and 1000.
            Return Consultar(SelectCosto & " WHERE idEmpresa = @idEmpresa AND valorInicial = @valorInicial AND valorFinal = @valorFinal", params)
        End Function

        ''' <summary>
        ''' Saves the bounds of row 0's factor; a factor of 0 is a new range of the company.
        ''' </summary>
        Public Sub GuardarRangoCostoControl(ByVal costo As DsCostoControl, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoCostoControl.GuardarRangoCostoControl
            ' TblCostoControl(0) throws on an empty table. The typed getters for idEmpresa and the
            ' two bounds throw if those columns are null.
            Dim fila As DsCostoControl.TblCostoControlRow = costo.TblCostoControl(0)
            Dim params() As CmdParameter = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            params(1) = New CmdParameter("@valorInicial", fila.valorInicial)
            params(2) = New CmdParameter("@valorFinal", fila.valorFinal)
            ' A missing meaning is sent as DBNull instead of going through the typed getter, which
            ' would throw.
            If fila.IssignificadoCostoNull Then
                params(3) = New CmdParameter("@significadoCosto", DBNull.Value)
            Else
                params(3) = New CmdParameter("@significadoCosto", fila.significadoCosto)
            End If
            ' The update changes only the bounds, so significadoCosto stays as stored. Because
            ' idEmpresa is in the WHERE, a factor id of another company changes nothing.
            If fila.idFactorCostoControl > 0 Then
                params(4) = New CmdParameter("@idFactorCostoControl", fila.idFactorCostoControl)
                db.ExecuteCommand("UPDATE CostoControl SET valorInicial = @valorInicial, valorFinal = @valorFinal " & _
                                  " WHERE idFactorCostoControl = @idFactorCostoControl AND idEmpresa = @idEmpresa", CommandType.Text, params)
            Else
                ' Fills the fifth slot with DBNull; the INSERT text does not reference it.
                params(4) = New CmdParameter("@idFactorCostoControl", DBNull.Value)
                ' The Sub returns nothing, so the new id is written only into the row, where the
                ' caller reads it.
                fila.idFactorCostoControl = CInt(db.ExecuteScalar("INSERT INTO CostoControl (idEmpresa, significadoCosto, valorInicial, valorFinal) " & _
                                  " VALUES (@idEmpresa, @significadoCosto, @valorInicial, @valorFinal); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
            End If
        End Sub

    End Class
End Namespace
