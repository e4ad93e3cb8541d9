' Reads and writes rows of the Cargo table through the IDataBase abstraction using parameterized
' SQL text. Save and delete run on an IDataBase passed in by the caller, while every query method
' obtains its own from LocalizadorAccesoDatos. Saving acts only on the first row of
' DsCargo.TblCargo. Each query fills an untyped DataSet and merges its first table into a fresh
' DsCargo. Some queries join AreaOrganizacional or Empresa, so cargos without a matching area or
' empresa row are left out of those results.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.SqlClient

Namespace ConfiguracionEmpresa

    Public Class DaoCargo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo

#Region "DaoCargo save"
        Public Function GuardarCargo(ByVal cargo As DsCargo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.GuardarCargo
            ' A null or non-positive idCargo means the row has not been stored yet. For example, 0
            ' or a null id inserts, while 7 updates the row whose idCargo is 7.
            If (Not cargo.TblCargo(0).IsidCargoNull) Then
                If (cargo.TblCargo(0).idCargo > 0) Then
                    Return Me.ActualizarCargo(cargo, db)
                Else
                    Return Me.InsertarCargo(cargo, db)
                End If
            Else
                Return Me.InsertarCargo(cargo, db)
            End If
        End Function

        Private Function InsertarCargo(ByVal cargo As DsCargo, ByVal db As IDataBase) As Integer
            ' The batch ends with SELECT SCOPE_IDENTITY(), so the scalar result is the identity
            ' value generated by this INSERT.
            Dim sql As String = "INSERT INTO Cargo (" & _
            "	idEmpresa," & _
            "	idArea," & _
            "	nombreCargo," & _
            "	descripcionCargo, codigo" & _
            ") VALUES(" & _
            "	@idEmpresa," & _
            "	@idArea," & _
            "	@nombreCargo," & _
            "	@descripcionCargo, @codigo" & _
             " ); SELECT SCOPE_IDENTITY(); "

            ' VB array bounds are upper indexes, so (4) gives five slots, one for each placeholder
            ' in the INSERT.
            Dim params() As CmdParameter = New CmdParameter(4) {}

            params(0) = New CmdParameter("@idEmpresa", cargo.TblCargo(0).idEmpresa)
            params(1) = New CmdParameter("@idArea", cargo.TblCargo(0).idArea)
            params(2) = New CmdParameter("@nombreCargo", cargo.TblCargo(0).nombreCargo)
            params(3) = New CmdParameter("@descripcionCargo", cargo.TblCargo(0).descripcionCargo)
            ' An empty codigo is stored as SQL NULL instead of an empty string. ActualizarCargo
            ' applies the same rule, so both paths store a blank code the same way.
            If cargo.TblCargo(0).codigo = "" Then
                params(4) = New CmdParameter("@codigo", DBNull.Value)
            Else
                params(4) = New CmdParameter("@codigo", cargo.TblCargo(0).codigo)
            End If


            Dim id As Integer
            ' Db is the db parameter, since VB names are not case-sensitive. The returned identity
            ' is converted to Integer on assignment.
            id = Db.ExecuteScalar(sql, CommandType.Text, params)
            ' Writing the key back into the row leaves the caller's DsCargo holding the new id, so
            ' a later GuardarCargo on the same dataset takes the update path.
            cargo.TblCargo(0).idCargo = id
            Return id
        End Function
        Private Function ActualizarCargo(ByVal cargo As DsCargo, ByVal db As IDataBase) As Integer
            Dim sql As String = "UPDATE Cargo SET" & _
            " idEmpresa = @idEmpresa," & _
            " idArea = @idArea," & _
            " nombreCargo = @nombreCargo," & _
            " descripcionCargo = @descripcionCargo," & _
            " codigo = @codigo" & _
            " WHERE idCargo = @idCargo"

            ' Six slots, indexes 0 to 5: the five SET columns plus the idCargo used in the WHERE
            ' clause.
            Dim params() As CmdParameter = New CmdParameter(5) {}

            params(0) = New CmdParameter("@idCargo", cargo.TblCargo(0).idCargo)
            params(1) = New CmdParameter("@idEmpresa", cargo.TblCargo(0).idEmpresa)
            params(2) = New CmdParameter("@idArea", cargo.TblCargo(0).idArea)
            params(3) = New CmdParameter("@nombreCargo", cargo.TblCargo(0).nombreCargo)
            params(4) = New CmdParameter("@descripcionCargo", cargo.TblCargo(0).descripcionCargo)
            If cargo.TblCargo(0).codigo = "" Then
                params(5) = New CmdParameter("@codigo", DBNull.Value)
            Else
                params(5) = New CmdParameter("@codigo", cargo.TblCargo(0).codigo)
            End If

            db.ExecuteCommand(sql, CommandType.Text, params)

            ' The key is read back from the row and the affected-row count is not checked, so an
            ' id that matches no row still returns that id.
            Return cargo.TblCargo(0).idCargo
        End Function

#End Region

#Region "DaoCargo get"

        Public Function ConsultarCargoPoridCargo(ByVal idCargo As Integer) As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridCargo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' The comma join with AreaOrganizacional means a cargo whose idArea has no area row
            ' comes back as an empty result.
            Dim sql As String = "SELECT c.idCargo ," & _
            "c.idArea," & _
            " c.idEmpresa," & _
            " c.nombreCargo," & _
            " c.codigo," & _
            " c.descripcionCargo, " & _
            "a.nombreArea " & _
            "FROM Cargo c, AreaOrganizacional a WHERE c.idCargo = @idCargo" & _
            " AND c.idArea = a.idArea"

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(0) {}

            params(0) = New CmdParameter("@idCargo", idCargo)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ' DataTable.Merge adds columns the typed table lacks, such as nombreArea, by default,
            ' and rows are matched on the primary key if TblCargo defines one.
            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Each optional filter is added only when its string is non-empty. All three parameters
        ''' are still always sent, even when their placeholders are absent from the SQL.
        ''' </summary>
        Public Function ConsultarCargoPoridArea(ByVal idArea As Integer, Optional ByVal BuscarCargoporid As String = "", Optional ByVal BuscarCargoporDescripcion As String = "") As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' descripcionLista combines the id and the name for display. For example, idCargo 12
            ' with nombreCargo Analista gives "12 - Analista".
            Dim sql As String = "SELECT idCargo, idEmpresa, idArea, nombreCargo, descripcionCargo, codigo, " & _
            " (CONVERT(VARCHAR, idCargo) + ' - ' + nombreCargo) as descripcionLista " & _
            " FROM Cargo  " & _
            " WHERE idArea = @idArea "

            If BuscarCargoporid <> "" Then
                sql = sql + " AND idCargo= @idCargo "
            End If

            If BuscarCargoporDescripcion <> "" Then
                ' The wildcards are added in SQL around the parameter value, so a search for Jef
                ' matches any name that contains Jef.
                sql = sql + " AND nombreCargo like '%' + @descripcion+'%' "
            End If

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(2) {}

            params(0) = New CmdParameter("@idArea", idArea)
            params(1) = New CmdParameter("@idCargo", BuscarCargoporid)
            params(2) = New CmdParameter("@descripcion", BuscarCargoporDescripcion)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Every condition is an exact equality. The result is empty unless a cargo in that empresa
        ''' and area has exactly this nombreCargo.
        ''' </summary>
        Public Function ConsultarCargoPoridEmpresaAndidAreaAndnombreCargo(ByVal idEmpresa As Integer, ByVal idArea As Integer, ByVal nombreCargo As String) As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridEmpresaAndidAreaAndnombreCargo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "SELECT * FROM Cargo WHERE idEmpresa = @idEmpresa " & _
            " AND idArea = @idArea " & _
            " AND nombreCargo = @nombreCargo "

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(2) {}

            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idArea", idArea)
            params(2) = New CmdParameter("@nombreCargo", nombreCargo)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function

        Public Function ConsultarCargoPoridEmpresa(ByVal idEmpresa As Integer, Optional ByVal BuscarCargoporid As String = "", Optional ByVal BuscarCargoporDescripcion As String = "") As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' This three-table join adds nombreEmpresa and nombreArea, but it does not select
            ' codigo, unlike ConsultarCargoPoridArea.
            Dim sql As String = "SELECT e.nombreEmpresa,c.idCargo ," & _
            "c.idArea," & _
            " c.idEmpresa," & _
            " c.nombreCargo," & _
            " c.descripcionCargo, " & _
            "a.nombreArea ," & _
            "(CONVERT(VARCHAR, c.idCargo) + ' - ' + c.nombreCargo) as descripcionLista" & _
            " FROM Cargo c, AreaOrganizacional a,Empresa e" & _
            " WHERE c.idEmpresa = @idEmpresa AND c.idArea = a.idArea" & _
            " AND e.idEmpresa = c.idEmpresa"

            If BuscarCargoporid <> "" Then
                sql = sql + " AND c.idCargo= @idCargo "
            End If

            If BuscarCargoporDescripcion <> "" Then
                sql = sql + " AND c.nombreCargo like '%' + @descripcion+'%' "
            End If

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(2) {}

            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idCargo", BuscarCargoporid)
            params(2) = New CmdParameter("@descripcion", BuscarCargoporDescripcion)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function
#End Region

        ''' <summary>
        ''' Runs on the caller's db, so it takes part in whatever connection or transaction that
        ''' object holds. Funcionario rows referencing the cargo are not checked here.
        ''' </summary>
        Public Sub EliminarCargo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.EliminarCargo
            Dim sql As String = "DELETE FROM Cargo WHERE idCargo = @idCargo"

            Dim params() As CmdParameter = New CmdParameter(0) {}

            params(0) = New CmdParameter("@idCargo", id)

            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Counts Funcionario rows pointing at this cargo. COUNT(*) yields 0 when none exist, so
        ''' the result is never empty.
        ''' </summary>
        Public Function ContarCargoEnFuncionario(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ContarCargoEnFuncionario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "SELECT COUNT(*) FROM Funcionario WHERE idCargo = @idCargo"

            Dim params() As CmdParameter = New CmdParameter(0) {}

            params(0) = New CmdParameter("@idCargo", id)

            Return db.ExecuteScalar(sql, CommandType.Text, params)
        End Function

        ''' <summary>
        ''' Matching on both keys returns an empty table when the cargo exists but belongs to a
        ''' different empresa.
        ''' </summary>
        Public Function ConsultarCargoPoridCargoAndidEmpresa(ByVal idcargo As Integer, ByVal idEmpresa As Integer) As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridCargoAndidEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "SELECT * FROM Cargo WHERE idEmpresa = @idEmpresa " & _
            "And idCargo = @idCargo "


            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(1) {}

            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idCargo", idcargo)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function

        Public Function ConsultarAreaOrganizacionalPornombreCargoAndPoridEmpresa(ByVal nombre As String, ByVal idEmpresa As Integer) As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarAreaOrganizacionalPornombreCargoAndPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


            Dim sql As String = "SELECT c.idCargo ," & _
            "c.idArea," & _
            " c.idEmpresa," & _
            " c.nombreCargo," & _
            " c.descripcionCargo, " & _
            "a.nombreArea " & _
            "FROM Cargo c, AreaOrganizacional a WHERE " & _
            "c.nombreCargo like @nombreCargo " & _
            "and c.idEmpresa = @idEmpresa " & _
            "and c.idArea=a.idArea"

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim Params() As CmdParameter = New CmdParameter(1) {}

            ' Here the wildcards are built in .NET before binding. For example, Jefe becomes
            ' %Jefe%, and an empty nombre becomes %%, which matches every non-null name in that
            ' empresa.
            Params(0) = New CmdParameter("@nombreCargo", "%" + nombre + "%")
            Params(1) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, Params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function

        Public Function ConsultarCargoPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsCargo Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoCargo.ConsultarCargoPoridEmpresaAndCodigo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' A codigo saved blank is stored as NULL, and NULL never satisfies an equality test.
            ' Passing an empty codigo therefore cannot find those cargos.
            Dim sql As String = "SELECT * FROM Cargo WHERE idEmpresa = @idEmpresa " & _
            " AND codigo = @codigo "

            Dim ds As New DsCargo
            Dim dataSet As New DataSet()

            Dim params() As CmdParameter = New CmdParameter(1) {}

            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)

            db.ExecuteQuery(dataSet, sql, CommandType.Text, params)

            ds.TblCargo.Merge(dataSet.Tables(0))

            Return ds
        End Function
    End Class

End Namespace
