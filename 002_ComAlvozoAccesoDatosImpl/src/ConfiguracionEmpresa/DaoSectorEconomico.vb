Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Reads and writes SectorEconomico rows. The read methods get their own database service from
    ''' LocalizadorAccesoDatos and close it in a Finally block. The save path uses the IDataBase the
    ''' caller passes in and never closes it, so the caller can run several saves on one connection
    ''' and close it afterwards.
    ''' </summary>
    Public Class DaoSectorEconomico
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoSectorEconomico

        ''' <summary>
        ''' An unknown id does not return Nothing: the merge leaves TblSectorEconomico empty, so
        ''' callers should check the row count before reading row 0.
        ''' </summary>
        Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoSectorEconomico.CargarSectorEconomico
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idSector, nombreSector, descripcionSector FROM SectorEconomico WHERE idSector = @idSector"
            Dim sectorE As New DsSectorEconomico
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idSector", idSectorE)
            Try
                ' The query fills an untyped DataSet first. Only after the connection is closed is
                ' the result copied into the typed dataset.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                ' The Finally block releases the connection even when ExecuteQuery throws. In that
                ' case the exception propagates and the merge below is never reached.
                db.Close()
            End Try
            ' DataTable.Merge matches columns by name, so the SELECT list must keep the column
            ' names of TblSectorEconomico. A renamed column would arrive as an extra column and
            ' leave the typed one empty.
            sectorE.TblSectorEconomico.Merge(ds.Tables(0))
            Return sectorE
        End Function

        Public Function ConsultarSectorEconomico() As DsSectorEconomico Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoSectorEconomico.ConsultarSectorEconomico
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The rows are sorted by name so that lists built from them come out in alphabetical
            ' order.
            Dim sql As String = "SELECT idSector, nombreSector, descripcionSector FROM SectorEconomico ORDER BY nombreSector"
            Dim sectorE As New DsSectorEconomico
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text)
            Finally
                db.Close()
            End Try
            sectorE.TblSectorEconomico.Merge(ds.Tables(0))
            Return sectorE
        End Function

        Public Function ObtenerSectorEPorNombre(ByVal nombre As String) As DsSectorEconomico.TblSectorEconomicoDataTable Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoSectorEconomico.ObtenerSectorEPorNombre
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' This is an exact equality match, not a pattern. Whether letter case matters depends
            ' on the database collation.
            Dim sql As String = "SELECT idSector, nombreSector, descripcionSector FROM SectorEconomico WHERE nombreSector = @nombreSector"
            Dim sectorE As New DsSectorEconomico
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@nombreSector", nombre)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            sectorE.TblSectorEconomico.Merge(ds.Tables(0))
            ' Unlike the other two reads, this one returns only the typed table, not the whole
            ' dataset.
            Return sectorE.TblSectorEconomico
        End Function

        ''' <summary>
        ''' Only row 0 is saved: a null or non-positive idSector inserts, a positive one updates.
        ''' Returns the sector id.
        ''' </summary>
        Public Function GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Object Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoSectorEconomico.GuardarSectorEconomico
            ' Row 0 must exist, or the indexer throws. For example, an idSector that is null, 0 or
            ' -1 goes to the insert path, while 7 goes to the update path. The Integer result
            ' comes back boxed as Object.
            If Not sectorE.TblSectorEconomico(0).IsidSectorNull AndAlso sectorE.TblSectorEconomico(0).idSector > 0 Then
                Return ActualizarSectorEconomico(sectorE, db)
            Else
                Return InsertarSectorEconomico(sectorE, db)
            End If
        End Function

        Private Function InsertarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Integer
            ' The INSERT and the SELECT SCOPE_IDENTITY() run as one batch. SCOPE_IDENTITY returns
            ' the identity generated in this scope, so an insert made by a trigger cannot replace
            ' it. It comes back as a decimal, which is why CInt converts it.
            Dim sql As String = "INSERT INTO SectorEconomico (nombreSector, descripcionSector) " & _
                                "VALUES (@nombreSector, @descripcionSector); SELECT SCOPE_IDENTITY(); "
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@nombreSector", sectorE.TblSectorEconomico(0).nombreSector)
            params(1) = New CmdParameter("@descripcionSector", sectorE.TblSectorEconomico(0).descripcionSector)
            Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            ' Writing the new id back into row 0 means that saving the same dataset again updates
            ' that row instead of inserting a duplicate.
            sectorE.TblSectorEconomico(0).idSector = id
            Return id
        End Function

        Private Function ActualizarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Integer
            Dim sql As String = "UPDATE SectorEconomico SET nombreSector = @nombreSector, " & _
                                "descripcionSector = @descripcionSector WHERE idSector = @idSector"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idSector", sectorE.TblSectorEconomico(0).idSector)
            params(1) = New CmdParameter("@nombreSector", sectorE.TblSectorEconomico(0).nombreSector)
            params(2) = New CmdParameter("@descripcionSector", sectorE.TblSectorEconomico(0).descripcionSector)
            ' The number of affected rows is not checked. An id that matches no row changes
            ' nothing, and that id is still returned.
            db.ExecuteCommand(sql, CommandType.Text, params)
            Return sectorE.TblSectorEconomico(0).idSector
        End Function

    End Class
End Namespace
