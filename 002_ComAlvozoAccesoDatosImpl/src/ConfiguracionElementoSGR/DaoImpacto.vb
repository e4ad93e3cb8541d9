Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Impact levels (Impacto) with the texts the company gives them (ImpactoEmpresa).
    ''' </summary>
    Public Class DaoImpacto
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto

        ''' <summary>
        ''' Returns only the levels the company has a text for, because both joins are INNER. They
        ''' come in ascending valorImpacto order. This method takes its own database from the
        ''' locator and closes it in Finally.
        ''' </summary>
        Public Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto.ConsultarImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Unlike ConsultarImpactoDescendiente, this does not select idImpactoEmpresa, so that
            ' column of TblImpacto stays empty in the result.
            Dim sql As String = "SELECT i.idImpacto, CAST(i.valorImpacto AS INT) AS valorImpacto, ie.idEmpresa, ie.idDescripcion, dm.texto " & _
                                " FROM Impacto i INNER JOIN ImpactoEmpresa ie ON ie.idImpacto = i.idImpacto " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = ie.idDescripcion " & _
                                " WHERE ie.idEmpresa = @idEmpresa ORDER BY i.valorImpacto"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim impacto As New DsImpacto
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            impacto.TblImpacto.Merge(ds.Tables(0))
            Return impacto
        End Function

        ''' <summary>
        ''' The company's levels, highest value first, with the id of each ImpactoEmpresa row.
        ''' </summary>
        Public Function ConsultarImpactoDescendiente(ByVal idEmpresa As Integer) As DsImpacto Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto.ConsultarImpactoDescendiente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same joins and filter as ConsultarImpacto, plus idImpactoEmpresa, in descending
            ' valorImpacto order, so a level valued 5 comes before one valued 1.
            Dim sql As String = "SELECT i.idImpacto, CAST(i.valorImpacto AS INT) AS valorImpacto, ie.idImpactoEmpresa, ie.idEmpresa, ie.idDescripcion, dm.texto " & _
                                " FROM Impacto i INNER JOIN ImpactoEmpresa ie ON ie.idImpacto = i.idImpacto " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = ie.idDescripcion " & _
                                " WHERE ie.idEmpresa = @idEmpresa ORDER BY i.valorImpacto DESC"
            Dim impacto As New DsImpacto
            Dim ds As New DataSet
            Try
                ' The single parameter is passed without being wrapped in an array.
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            impacto.TblImpacto.Merge(ds.Tables(0))
            Return impacto
        End Function

        ''' <summary>
        ''' Each row keeps its level; the text of the company's description is replaced.
        ''' </summary>
        Public Sub GuardarImpacto(ByVal impacto As DsImpacto, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto.GuardarImpacto
            ' Only the description texts change. Impacto and ImpactoEmpresa rows are never
            ' touched, and an empty table writes nothing. Each row must carry its idDescripcion,
            ' since the update is keyed on it directly. The caller's connection is used and left
            ' open.
            For Each fila As DsImpacto.TblImpactoRow In impacto.TblImpacto
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@texto", fila("texto"))
                params(1) = New CmdParameter("@idDescripcion", fila.idDescripcion)
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
