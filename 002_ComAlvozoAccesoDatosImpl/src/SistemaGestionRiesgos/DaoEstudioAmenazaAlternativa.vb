Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their treatment alternatives (EstudioAmenazaAlternativa).
    ''' </summary>
    Public Class DaoEstudioAmenazaAlternativa
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa

        ''' <summary>
        ''' The count resolves its own database and closes it in Finally. COUNT(*) makes the result
        ''' 0, not null, when the threat has no alternatives.
        ''' </summary>
        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Unlike the count above, this one runs on the caller's database and leaves it open, so it
        ''' can share a connection with the insert and delete below. It returns how many rows link
        ''' this exact pair, and the insert below does not check that count itself.
        ''' </summary>
        Public Function ContarAlternativaEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAlternativa As Integer, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.ContarAlternativaEnEstudioAmenaza
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idAlternativa", idAlternativa)
            Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @idEstudioAmenaza AND idAlternativa = @idAlternativa", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' Each call adds a new row whether or not the pair is already linked. SCOPE_IDENTITY
        ''' returns the identity this INSERT created in the same batch, and CInt converts it.
        ''' </summary>
        Public Function InsertarEstudioAmenazaAlternativa(ByVal fila As DsEstudioAmenazaAlternativa.TblEstudioAmenazaAlternativaRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.InsertarEstudioAmenazaAlternativa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idAlternativa", fila.idAlternativa)
            Return CInt(db.ExecuteScalar("INSERT INTO EstudioAmenazaAlternativa (idEstudioAmenaza, idAlternativa) VALUES (@idEstudioAmenaza, @idAlternativa); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The delete matches the pair rather than a link id, so every row for that threat and
        ''' alternative goes, duplicates included. The caller's database stays open.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer, ByVal idAlternativa As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.EliminarEstudioAmenazaAlternativa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idAlternativa", idAlternativa)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @idEstudioAmenaza AND idAlternativa = @idAlternativa", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' The treatment alternatives chosen for the threat.
        ''' </summary>
        Public Function ConsultarAlternativasTratamientoPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaAlternativa Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.ConsultarAlternativasTratamientoPorAmenaza
            ' Only linked alternatives are read, so seleccion is the constant true on every row.
            ' The rows are sorted by idAlternativa.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Dim alternativas As New DsEstudioAmenazaAlternativa
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, "SELECT idEstudioAmenazaAlternativa, idEstudioAmenaza, idAlternativa, CAST(1 AS BIT) AS seleccion " & _
                    " FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @idEstudioAmenaza ORDER BY idAlternativa", CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Merge matches columns by name, so the aliases in the SELECT must match
            ' TblEstudioAmenazaAlternativa's columns.
            alternativas.TblEstudioAmenazaAlternativa.Merge(ds.Tables(0))
            Return alternativas
        End Function

    End Class
End Namespace
