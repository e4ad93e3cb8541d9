Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Reads and saves TipoEmpresa rows. Reads open their own database service and close it.
    ''' GuardarTipoEmpresa works on the caller's IDataBase and leaves it open.
    ''' </summary>
    Public Class DaoTipoEmpresa
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoEmpresa

        ''' <summary>
        ''' When the id does not exist, the returned dataset holds an empty TblTipoEmpresa.
        ''' </summary>
        Public Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal IdTipoEmpresa As Integer) As DsTipoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoEmpresa.ConsultarTipoEmpresasPoridTipoEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idTipoEmpresa, nombreTipoEmpresa FROM TipoEmpresa WHERE idTipoEmpresa = @idTipoEmpresa"
            Dim tipoE As New DsTipoEmpresa
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoEmpresa", IdTipoEmpresa)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Columns are merged by name, so the aliases in the SELECT must stay equal to the
            ' column names of TblTipoEmpresa.
            tipoE.TblTipoEmpresa.Merge(ds.Tables(0))
            Return tipoE
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idTipoEmpresa of 0 inserts, any other updates. Returns
        ''' the id of the company type.
        ''' </summary>
        Public Function GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoEmpresa.GuardarTipoEmpresa
            ' The test is "less than or equal to zero", so a negative id such as -1 is inserted
            ' just like 0. Unlike the sector save, the id is not checked for null first. Row 0
            ' must exist.
            If tipoE.TblTipoEmpresa(0).idTipoEmpresa <= 0 Then
                Dim sql As String = "INSERT INTO TipoEmpresa (nombreTipoEmpresa) VALUES (@nombreTipoEmpresa); SELECT SCOPE_IDENTITY(); "
                Dim params() As CmdParameter = New CmdParameter(0) {}
                params(0) = New CmdParameter("@nombreTipoEmpresa", tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)
                ' SCOPE_IDENTITY returns the identity created by this INSERT as a decimal, which
                ' CInt turns into the new id.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                ' The new id is stored in the row, so a second save of the same dataset takes the
                ' update branch.
                tipoE.TblTipoEmpresa(0).idTipoEmpresa = id
                Return id
            Else
                Dim sql As String = "UPDATE TipoEmpresa SET nombreTipoEmpresa = @nombreTipoEmpresa WHERE idTipoEmpresa = @idTipoEmpresa"
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@idTipoEmpresa", tipoE.TblTipoEmpresa(0).idTipoEmpresa)
                params(1) = New CmdParameter("@nombreTipoEmpresa", tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)
                ' The affected-row count is ignored. An id with no matching row updates nothing,
                ' and the same id is still returned.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return tipoE.TblTipoEmpresa(0).idTipoEmpresa
            End If
        End Function

        Public Function ConsultarTipoEmpresasPornombreTipoEmpresa(ByVal nombreTipoEmpresa As String) As DsTipoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoEmpresa.ConsultarTipoEmpresasPornombreTipoEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' This is an exact name match, whose case sensitivity follows the database collation.
            ' It returns every type with that name, or none.
            Dim sql As String = "SELECT idTipoEmpresa, nombreTipoEmpresa FROM TipoEmpresa WHERE nombreTipoEmpresa = @nombreTipoEmpresa"
            Dim tipoE As New DsTipoEmpresa
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@nombreTipoEmpresa", nombreTipoEmpresa)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            tipoE.TblTipoEmpresa.Merge(ds.Tables(0))
            Return tipoE
        End Function

        Public Function ConsultarTipoEmpresa() As DsTipoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoEmpresa.ConsultarTipoEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The full list is sorted by name.
            Dim sql As String = "SELECT idTipoEmpresa, nombreTipoEmpresa FROM TipoEmpresa ORDER BY nombreTipoEmpresa"
            Dim tipoE As New DsTipoEmpresa
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text)
            Finally
                db.Close()
            End Try
            tipoE.TblTipoEmpresa.Merge(ds.Tables(0))
            Return tipoE
        End Function

    End Class
End Namespace
