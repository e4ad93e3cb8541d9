' Saves and reads rows of the ActivoImpactado table through an IDataBase, exchanging data as
' DsActivoImpactado typed datasets. Saving goes through GuardarActivoImpactado, which looks only
' at the first row of TblActivoImpactado and picks an insert or an update from its idActivo. The
' insert writes the generated key back into that row. The write methods take the IDataBase from
' the caller, while the query and count methods get their own from LocalizadorAccesoDatos. Each
' query copies its result table into a new typed dataset with Merge.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Namespace ConfiguracionElementoSGR
	''' <summary>
	''' da implementa lo necesario para realizar el acceso la datos
	''' </summary>
	Public Class DaoActivoImpactado
		Implements IDaoActivoImpactado
		''' <summary>
		''' Only row 0 of TblActivoImpactado is used, so the table must hold at least one row. A
		''' null idActivo, or a value of 0 or less, means a new record: idActivo = 7 updates row 7
		''' and returns 7, while idActivo = 0 inserts and returns the generated key.
		''' </summary>
		Public Function GuardarActivoImpactado(ByVal activoImpactado As DsActivoImpactado, ByVal db As IDataBase) As Integer Implements IDaoActivoImpactado.GuardarActivoImpactado
			' IsidActivoNull is checked first because reading a null column through the typed
			' property throws an exception.
			If activoImpactado.TblActivoImpactado(0).IsidActivoNull() = False Then
				If activoImpactado.TblActivoImpactado(0).idActivo > 0 Then
					Return ActualizarActivoImpactado(activoImpactado, db)
				Else
					Return InsertarActivoImpactado(activoImpactado, db)
				End If
			Else
				Return InsertarActivoImpactado(activoImpactado, db)
			End If
		End Function

		Private Function InsertarActivoImpactado(ByVal activoImpactado As DsActivoImpactado, ByVal db As IDataBase) As Integer
			Dim idActivo As Integer
			' The batch runs the insert and then SELECT SCOPE_IDENTITY(), so ExecuteScalar returns
			' the identity created by this insert in the same scope, not one created by another
			' session.
			Dim sqlInsert As String = _
			"INSERT INTO ActivoImpactado (" & _
			"	idEmpresa," & _
			"	descripcionActivo," & _
			"	valorActivo" & _
			") VALUES(" & _
			"	@idEmpresa," & _
			"	@descripcionActivo," & _
			"	@valorActivo" & _
			"); " & _
			"SELECT SCOPE_IDENTITY(); "

			' VB array bounds are inclusive, so parameter(2) holds three entries, one per
			' placeholder.
			Dim parameter(2) As CmdParameter

			parameter(0) = New CmdParameter("@idEmpresa", activoImpactado.TblActivoImpactado(0).idEmpresa)
			parameter(1) = New CmdParameter("@descripcionActivo", activoImpactado.TblActivoImpactado(0).descripcionActivo)
			parameter(2) = New CmdParameter("@valorActivo", activoImpactado.TblActivoImpactado(0).valorActivo)

			idActivo = CType(db.ExecuteScalar(sqlInsert, CommandType.Text, parameter), Integer)
			' The new key is written back to the caller's row, so saving the same dataset again
			' updates this record instead of inserting a duplicate.
			activoImpactado.TblActivoImpactado(0).idActivo = idActivo

			Return idActivo
		End Function

		Private Function ActualizarActivoImpactado(ByVal activoImpactado As DsActivoImpactado, ByVal db As IDataBase) As Integer
			Dim sqlUpdate As String = _
			"UPDATE ActivoImpactado SET " & _
			"idEmpresa = @idEmpresa," & _
			" descripcionActivo = @descripcionActivo," & _
			" valorActivo = @valorActivo " & _
			"WHERE idActivo = @idActivo"

			' Holds four parameters: the key used in WHERE plus the three columns being set.
			Dim parameter(3) As CmdParameter

			parameter(0) = New CmdParameter("@idActivo", activoImpactado.TblActivoImpactado(0).idActivo)
			parameter(1) = New CmdParameter("@idEmpresa", activoImpactado.TblActivoImpactado(0).idEmpresa)
			parameter(2) = New CmdParameter("@descripcionActivo", activoImpactado.TblActivoImpactado(0).descripcionActivo)
			parameter(3) = New CmdParameter("@valorActivo", activoImpactado.TblActivoImpactado(0).valorActivo)

			db.ExecuteCommand(sqlUpdate, CommandType.Text, parameter)
			' The existing key is returned whatever the UPDATE affected. An idActivo with no
			' matching row changes nothing and still returns that id.
			Return activoImpactado.TblActivoImpactado(0).idActivo

		End Function

		''' <summary>
		''' When no row matches, the returned dataset holds an empty table. Merge copies the untyped
		''' result rows into the typed TblActivoImpactado, matching columns by name.
		''' </summary>
		Public Function ConsultarActivoImpactadoPoridActivo(ByVal idActivo As Integer) As DsActivoImpactado Implements IDaoActivoImpactado.ConsultarActivoImpactadoPoridActivo
			Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

			Dim sql As String = _
			"SELECT * FROM ActivoImpactado WHERE idActivo = @idActivo "

			Dim dsActivoImpactado As New DsActivoImpactado
			Dim ds As New DataSet
			Dim parameter(0) As CmdParameter

			parameter(0) = New CmdParameter("@idActivo", idActivo)
			db.ExecuteQuery(ds, sql, CommandType.Text, parameter)
			dsActivoImpactado.TblActivoImpactado.Merge(ds.Tables(0))
			Return dsActivoImpactado
		End Function

		Public Function ConsultarActivoImpactadoPoridEmpresa(ByVal idEmpresa As Integer) As DsActivoImpactado Implements IDaoActivoImpactado.ConsultarActivoImpactadoPoridEmpresa
			Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

			Dim sql As String = _
			"SELECT * FROM ActivoImpactado WHERE idEmpresa = @idEmpresa "

			Dim dsActivoImpactado As New DsActivoImpactado
			Dim ds As New DataSet
			Dim parameter(0) As CmdParameter

			parameter(0) = New CmdParameter("@idEmpresa", idEmpresa)
			db.ExecuteQuery(ds, sql, CommandType.Text, parameter)
			dsActivoImpactado.TblActivoImpactado.Merge(ds.Tables(0))
			Return dsActivoImpactado
        End Function

        ''' <summary>
        ''' This is a contains match: "bomba" becomes "%bomba%". An empty string gives "%%", which
        ''' matches every non-null description for the company. A % or _ typed by the user keeps its
        ''' LIKE meaning.
        ''' </summary>
        Public Function ConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo(ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsActivoImpactado Implements IDaoActivoImpactado.ConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = _
            "SELECT * FROM ActivoImpactado WHERE idEmpresa = @idEmpresa  AND descripcionActivo like @descripcionActivo "

            Dim dsActivoImpactado As New DsActivoImpactado
            Dim ds As New DataSet
            Dim parameter(1) As CmdParameter

            parameter(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameter(1) = New CmdParameter("@descripcionActivo", "%" & descripcionActivo & "%")
            db.ExecuteQuery(ds, sql, CommandType.Text, parameter)
            dsActivoImpactado.TblActivoImpactado.Merge(ds.Tables(0))
            Return dsActivoImpactado
        End Function

		''' <summary>
		''' Both conditions must hold, so an idActivo that belongs to another company returns an
		''' empty table.
		''' </summary>
		Public Function ConsultarActivoImpactadoPoridActivoAndidEmpresa(ByVal idActivo As Integer, ByVal idEmpresa As Integer) As DsActivoImpactado Implements IDaoActivoImpactado.ConsultarActivoImpactadoPoridActivoAndidEmpresa
			Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

			Dim sql As String = _
			"SELECT * FROM ActivoImpactado WHERE idActivo = @idActivo  AND idEmpresa = @idEmpresa "

			Dim dsActivoImpactado As New DsActivoImpactado
			Dim ds As New DataSet
			Dim parameter(1) As CmdParameter

			parameter(0) = New CmdParameter("@idActivo", idActivo)
			parameter(1) = New CmdParameter("@idEmpresa", idEmpresa)
			db.ExecuteQuery(ds, sql, CommandType.Text, parameter)
			dsActivoImpactado.TblActivoImpactado.Merge(ds.Tables(0))
			Return dsActivoImpactado
		End Function

		''' <summary>
		''' Uses the caller's db so the delete can run together with other writes on it. References
		''' in EstudioAmenazaActivo are counted by ContarActivoImpactadoEnEstudioAmenazaActivo, not
		''' here.
		''' </summary>
		Public Sub EliminarActivoImpactado(ByVal id As Integer, ByVal db As IDataBase) Implements IDaoActivoImpactado.EliminarActivoImpactado
			Dim sqlDelete As String = _
			"DELETE FROM ActivoImpactado WHERE idActivo = @idActivo"

			Dim parameter(0) As CmdParameter

			parameter(0) = New CmdParameter("@idActivo", id)
			db.ExecuteCommand(sqlDelete, CommandType.Text, parameter)
		End Sub

		''' <summary>
		''' Returns how many EstudioAmenazaActivo rows reference the asset. A result of 0 means no
		''' row refers to it.
		''' </summary>
		Public Function ContarActivoImpactadoEnEstudioAmenazaActivo(ByVal id As Integer) As Integer Implements IDaoActivoImpactado.ContarActivoImpactadoEnEstudioAmenazaActivo
			Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
			Dim numero As Integer
			Dim sql As String = _
			"SELECT COUNT(*) FROM EstudioAmenazaActivo WHERE idActivo = @idActivo"

			Dim parameter(0) As CmdParameter

			parameter(0) = New CmdParameter("@idActivo", id)
			numero = CType(db.ExecuteScalar(sql, CommandType.Text, parameter), Integer)

			Return numero
		End Function


	End Class
End Namespace
