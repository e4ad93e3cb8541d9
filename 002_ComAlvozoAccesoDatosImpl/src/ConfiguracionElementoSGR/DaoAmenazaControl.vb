Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Relation between a threat and a control of the company (AmenazaControl).
    ''' </summary>
    Public Class DaoAmenazaControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenazaControl

        ''' <summary>
        ''' The INNER JOIN with Control adds each control's description and detail. A relation whose
        ''' idControl has no Control row is left out. Results are ordered by idControl, and the
        ''' connection is closed in Finally.
        ''' </summary>
        Public Function ConsultarAmenazaControlPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenazaControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenazaControl.ConsultarAmenazaControlPoridAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ac.idAmenazaControl, ac.idAmenaza, ac.idControl, c.descripcionControl, c.detalleControl FROM AmenazaControl ac INNER JOIN Control c ON c.idControl = ac.idControl WHERE ac.idAmenaza = @idAmenaza ORDER BY ac.idControl"
            Dim amenazaControl As New DsAmenazaControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idAmenaza", idAmenaza))
            Finally
                db.Close()
            End Try
            ' Copies the first result table into the typed table. No relations gives an empty
            ' table.
            amenazaControl.TblAmenazaControl.Merge(ds.Tables(0))
            Return amenazaControl
        End Function

        ''' <summary>
        ''' Reads on the caller's db, so it sees relations saved in the same transaction.
        ''' </summary>
        Public Function ConsultarAmenazaControlPoridAmenazaAndidControlConDb(ByVal idAmenaza As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsAmenazaControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenazaControl.ConsultarAmenazaControlPoridAmenazaAndidControlConDb
            ' Uses the caller's db and does not close it. The result has zero rows when the pair
            ' is not related.
            Dim sql As String = "SELECT idAmenazaControl, idAmenaza, idControl FROM AmenazaControl WHERE idAmenaza = @idAmenaza AND idControl = @idControl"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idAmenaza", idAmenaza)
            params(1) = New CmdParameter("@idControl", idControl)
            Dim amenazaControl As New DsAmenazaControl
            Dim ds As New DataSet
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            amenazaControl.TblAmenazaControl.Merge(ds.Tables(0))
            Return amenazaControl
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idAmenazaControl of 0 (or null) inserts, any other updates.
        ''' Returns the relation id, also written back into the row.
        ''' </summary>
        Public Function GuardarAmenazaControl(ByVal amenazaControl As DsAmenazaControl, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenazaControl.GuardarAmenazaControl
            ' TblAmenazaControl(0) throws on an empty table. Only the first row is saved.
            Dim fila As DsAmenazaControl.TblAmenazaControlRow = amenazaControl.TblAmenazaControl(0)
            ' Three slots: the two foreign keys, plus one for the relation id that each branch
            ' fills.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idAmenaza", fila.idAmenaza)
            params(1) = New CmdParameter("@idControl", fila.idControl)
            If Not fila.IsidAmenazaControlNull AndAlso fila.idAmenazaControl > 0 Then
                params(2) = New CmdParameter("@idAmenazaControl", fila.idAmenazaControl)
                db.ExecuteCommand("UPDATE AmenazaControl SET idAmenaza = @idAmenaza, idControl = @idControl WHERE idAmenazaControl = @idAmenazaControl", CommandType.Text, params)
                Return fila.idAmenazaControl
            Else
                ' The third slot gets DBNull, so the array holds no Nothing entry. The INSERT text
                ' never references it.
                params(2) = New CmdParameter("@idAmenazaControl", DBNull.Value)
                ' Example: if the new identity is 12, the method returns 12 and the row's
                ' idAmenazaControl becomes 12.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO AmenazaControl (idAmenaza, idControl) VALUES (@idAmenaza, @idControl); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                fila.idAmenazaControl = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Removes one relation by its own id, not every relation of a threat. It runs on the
        ''' caller's db.
        ''' </summary>
        Public Sub EliminarAmenazaControl(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenazaControl.EliminarAmenazaControl
            db.ExecuteCommand("DELETE FROM AmenazaControl WHERE idAmenazaControl = @idAmenazaControl", CommandType.Text, New CmdParameter("@idAmenazaControl", id))
        End Sub

    End Class
End Namespace
