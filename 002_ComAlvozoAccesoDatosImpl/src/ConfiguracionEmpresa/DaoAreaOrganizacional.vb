' Maps the typed DsAreaOrganizacional dataset onto the AreaOrganizacional table on behalf of
' IDaoAreaOrganizacional. Saving, deleting and the full update run on an IDataBase passed in by
' the caller, while the lookups and the single-column updates get their own from
' LocalizadorAccesoDatos. GuardarAreaOrganizacional is the entry point for writes: it reads only
' the first row of TblAreaOrganizacional and chooses between insert and update from its idArea,
' and an insert writes the generated key back into that row. Each lookup runs a parameterized
' SELECT into a plain DataSet and merges its first table into a new typed dataset, so callers
' always get a DsAreaOrganizacional, with an empty table when nothing matches.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos

Namespace ConfiguracionEmpresa

    Public Class DaoAreaOrganizacional
        Implements IDaoAreaOrganizacional

        ''' <summary>
        ''' A null idArea, or a value of 0 or below, marks the row as new: idArea 0 inserts, while
        ''' idArea 12 updates row 12. Only row 0 of TblAreaOrganizacional is saved and any further
        ''' rows are ignored; an empty table fails when row 0 is indexed.
        ''' </summary>
        Public Function GuardarAreaOrganizacional(ByVal areaOrganizacional As DsAreaOrganizacional, ByVal db As IDataBase) As Integer Implements IDaoAreaOrganizacional.GuardarAreaOrganizacional
            If Not areaOrganizacional.TblAreaOrganizacional(0).IsidAreaNull Then
                If areaOrganizacional.TblAreaOrganizacional(0).idArea > 0 Then
                    Return ActualizarAreaOrganizacional(areaOrganizacional, db)
                Else
                    Return InsertarAreaOrganizacional(areaOrganizacional, db)
                End If
            Else
                Return InsertarAreaOrganizacional(areaOrganizacional, db)
            End If

        End Function

        ''' <summary>
        ''' Returns the new idArea and also stores it in row 0, so the caller's dataset carries the
        ''' generated key after the call. Saving the same dataset again then takes the update branch
        ''' whenever that key is positive.
        ''' </summary>
        Private Function InsertarAreaOrganizacional(ByVal areaOrganizacional As DsAreaOrganizacional, ByVal db As IDataBase) As Integer
            Dim cmds() As CmdParameter
            Dim idArea As Integer
            Dim query As String

            ' The trailing SELECT SCOPE_IDENTITY() returns the identity created by this INSERT in
            ' this scope, and CInt turns that numeric result into the Integer key.
            query = "INSERT INTO AreaOrganizacional (idEmpresa,	nombreArea,	descripcionArea, interna, codigo, tieneOficinas, idUsuario) " &
                    "VALUES(@idEmpresa,	@nombreArea,@descripcionArea,@interna, @codigo,@tieneOficinas, @idUsuario); SELECT SCOPE_IDENTITY();"

            ReDim cmds(6)
            cmds(0) = New CmdParameter("@tieneOficinas", areaOrganizacional.TblAreaOrganizacional(0).tieneOficinas)
            cmds(1) = New CmdParameter("@idEmpresa", areaOrganizacional.TblAreaOrganizacional(0).idEmpresa)
            cmds(2) = New CmdParameter("@nombreArea", areaOrganizacional.TblAreaOrganizacional(0).nombreArea)
            cmds(3) = New CmdParameter("@descripcionArea", areaOrganizacional.TblAreaOrganizacional(0).descripcionArea)
            cmds(4) = New CmdParameter("@interna", areaOrganizacional.TblAreaOrganizacional(0).interna)
            ' An empty codigo is stored as NULL, not as an empty string;
            ' ActualizarAreaOrganizacional applies the same rule.
            If areaOrganizacional.TblAreaOrganizacional(0).codigo = "" Then
                cmds(5) = New CmdParameter("@codigo", DBNull.Value)
            Else
                cmds(5) = New CmdParameter("@codigo", areaOrganizacional.TblAreaOrganizacional(0).codigo)
            End If
            cmds(6) = New CmdParameter("@idUsuario", areaOrganizacional.TblAreaOrganizacional(0).idUsuario)

            idArea = CInt(db.ExecuteScalar(query, CommandType.Text, cmds))
            areaOrganizacional.TblAreaOrganizacional(0).idArea = idArea
            Return idArea
        End Function

        ''' <summary>
        ''' Overwrites every column, including idUsuario and codigo, with the values from row 0. It
        ''' returns the row's existing idArea, not a count of updated rows, so the id comes back
        ''' even when no row has that idArea.
        ''' </summary>
        Private Function ActualizarAreaOrganizacional(ByVal areaOrganizacional As DsAreaOrganizacional, ByVal db As IDataBase) As Integer
            Dim cmds() As CmdParameter
            Dim query As String
            query = "UPDATE AreaOrganizacional SET idEmpresa = @idEmpresa, nombreArea = @nombreArea, descripcionArea = @descripcionArea, interna = @interna, codigo = @codigo, tieneOficinas = @tieneOficinas, idUsuario = @idUsuario " &
                    "WHERE idArea = @idArea"
            ReDim cmds(7)
            cmds(0) = New CmdParameter("@idArea", areaOrganizacional.TblAreaOrganizacional(0).idArea)
            cmds(1) = New CmdParameter("@tieneOficinas", areaOrganizacional.TblAreaOrganizacional(0).tieneOficinas)
            cmds(2) = New CmdParameter("@idEmpresa", areaOrganizacional.TblAreaOrganizacional(0).idEmpresa)
            cmds(3) = New CmdParameter("@nombreArea", areaOrganizacional.TblAreaOrganizacional(0).nombreArea)
            cmds(4) = New CmdParameter("@descripcionArea", areaOrganizacional.TblAreaOrganizacional(0).descripcionArea)
            cmds(5) = New CmdParameter("@interna", areaOrganizacional.TblAreaOrganizacional(0).interna)
            If areaOrganizacional.TblAreaOrganizacional(0).codigo = "" Then
                cmds(6) = New CmdParameter("@codigo", DBNull.Value)
            Else
                cmds(6) = New CmdParameter("@codigo", areaOrganizacional.TblAreaOrganizacional(0).codigo)
            End If
            cmds(7) = New CmdParameter("@idUsuario", areaOrganizacional.TblAreaOrganizacional(0).idUsuario)

            ' ExecuteCommand is enough here because the update generates no key; the returned id
            ' is taken from the dataset.
            db.ExecuteCommand(query, CommandType.Text, cmds)

            Return areaOrganizacional.TblAreaOrganizacional(0).idArea

        End Function

        ''' <summary>
        ''' The explicit column list leaves out idUsuario, so the returned row has no value for it.
        ''' </summary>
        Public Function ConsultarAreaOrganizacionalPoridArea(ByVal idArea As Integer) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridArea

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT a.idArea , a.idEmpresa, a.nombreArea, a.descripcionArea, a.interna, a.codigo, a.tieneOficinas " & _
                      "FROM AreaOrganizacional a  " & _
                      "WHERE a.idArea =@idArea"
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idArea", idArea)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ' Merge copies the result rows into the typed table by column name. Indexing
            ' dt.Tables(0) assumes ExecuteQuery added at least one table to dt.
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function

        Public Function ConsultarAreaOrganizacionalPoridZona(ByVal idZona As Integer) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridZona

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            ' idZona is written by neither InsertarAreaOrganizacional nor
            ' ActualizarAreaOrganizacional; this query only reads it.
            query = "SELECT * FROM AreaOrganizacional WHERE idZona = @idZona"
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idZona", idZona)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function

        Public Function ConsultarAreaOrganizacionalPoridEmpresaAndnombreArea(ByVal idEmpresa As Integer, _
                                                     ByVal nombreArea As String) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridEmpresaAndnombreArea

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            ' An exact match on both the company and the name, with no wildcards, unlike
            ' ConsultarAreaOrganizacionalPornombreAreaAndPoridEmpresa.
            query = "SELECT * FROM AreaOrganizacional WHERE idEmpresa = @idEmpresa AND nombreArea = @nombreArea"
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(1)
            cmds(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmds(1) = New CmdParameter("@nombreArea", nombreArea)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function

        Public Function ConsultarAreaOrganizacionalPoridEmpresa(ByVal idEmpresa As Integer) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridEmpresa

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            ' The join with Empresa adds nombreEmpresa to each row and returns nothing when the
            ' company has no Empresa row. ORDER BY idArea lists the areas in key order.
            query = "SELECT e.nombreEmpresa,a.idArea, a.idEmpresa, a.nombreArea, a.descripcionArea, a.interna, " & _
                    "a.tieneOficinas, a.codigo " & _
                    "FROM AreaOrganizacional a, Empresa e " & _
                    "WHERE a.idEmpresa = @idEmpresa AND a.idEmpresa = e.idEmpresa " & _
                    "ORDER BY a.idArea "
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Runs on the caller's db, like GuardarAreaOrganizacional. It deletes by key without
        ''' looking at EstudioArea; ContarAreaOrganizacionalEnEstudioArea reports how many
        ''' EstudioArea rows still name the area.
        ''' </summary>
        Public Sub EliminarAreaOrganizacional(ByVal id As Integer, ByVal db As IDataBase) Implements IDaoAreaOrganizacional.EliminarAreaOrganizacional

            Dim cmds() As CmdParameter
            Dim query As String
            query = "DELETE FROM AreaOrganizacional WHERE idArea = @idArea"

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idArea", id)
            db.ExecuteCommand(query, CommandType.Text, cmds)
        End Sub


        ''' <summary>
        ''' COUNT(*) always yields one row, so the scalar is 0 rather than null for an unused area,
        ''' and CInt always receives a number.
        ''' </summary>
        Public Function ContarAreaOrganizacionalEnEstudioArea(ByVal id As Integer) As Integer Implements IDaoAreaOrganizacional.ContarAreaOrganizacionalEnEstudioArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT COUNT(*) FROM EstudioArea WHERE idArea = @idArea"
            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idArea", id)
            Return CInt(db.ExecuteScalar(query, CommandType.Text, cmds))
        End Function

        ''' <summary>
        ''' Returns the area only when it belongs to the given company: idArea 5 combined with
        ''' another company's idEmpresa gives an empty table.
        ''' </summary>
        Public Function ConsultarAreaOrganizacionalPoridAreaAndPoridEmpresa(ByVal idArea As Integer, ByVal idEmpresa As Integer) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridAreaAndPoridEmpresa

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT a.idArea , a.idEmpresa, a.nombreArea, a.descripcionArea, a.interna, " & _
                    "a.codigo,a.tieneOficinas FROM AreaOrganizacional a  WHERE a.idArea = @idArea and a.idEmpresa = @idEmpresa"
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(1)
            cmds(0) = New CmdParameter("@idArea", idArea)
            cmds(1) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function

        Public Function ConsultarAreaOrganizacionalPornombreAreaAndPoridEmpresa(ByVal nombre As String, ByVal idEmpresa As Integer) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaOrganizacionalPornombreAreaAndPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT a.idArea , a.idEmpresa, a.nombreArea, a.descripcionArea, a.interna, " & _
                    "a.codigo,a.tieneOficinas FROM AreaOrganizacional a  WHERE a.nombreArea like @nombreArea and a.idEmpresa = @idEmpresa "
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(1)
            ' The name is wrapped in % on both sides, so it matches anywhere inside nombreArea:
            ' 'ven' finds both 'Ventas' and 'Preventa'.
            cmds(0) = New CmdParameter("@nombreArea", "%" + nombre + "%")
            cmds(1) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds
        End Function


        Public Function ConsultarAreaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAreaOrganizacional Implements IDaoAreaOrganizacional.ConsultarAreaPoridEmpresaAndCodigo

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DsAreaOrganizacional
            Dim dt As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            ' Codes saved empty are stored as NULL, and = never matches NULL, so searching with ''
            ' finds none of those areas.
            query = "SELECT * FROM AreaOrganizacional WHERE idEmpresa = @idEmpresa " & _
                    " AND codigo = @codigo "
            ds = New DsAreaOrganizacional
            dt = New DataSet

            ReDim cmds(1)
            cmds(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmds(1) = New CmdParameter("@codigo", codigo)
            db.ExecuteQuery(dt, query, CommandType.Text, cmds)
            ds.TblAreaOrganizacional.Merge(dt.Tables(0))

            Return ds

        End Function

        ''' <summary>
        ''' Only ever sets tieneOficinas to 1. Within this class, the flag changes back only through
        ''' a full update via GuardarAreaOrganizacional.
        ''' </summary>
        Public Sub ActualizarAreaTieneOficina(ByVal idArea As Integer) Implements IDaoAreaOrganizacional.ActualizarAreaTieneOficina

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmds() As CmdParameter
            Dim query As String
            query = "UPDATE AreaOrganizacional SET tieneOficinas = 1 WHERE idArea = @idArea "
            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idArea", idArea)
            db.ExecuteCommand(query, CommandType.Text, cmds)

        End Sub

        ''' <summary>
        ''' Changes only idUsuario and leaves the row in place; removing the row is left to
        ''' EliminarAreaOrganizacional.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeArea(ByVal id As Integer, ByVal idUsuario As Integer) Implements IDaoAreaOrganizacional.ActualizarUsuarioParaEliminacionDeArea

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmds() As CmdParameter
            Dim query As String

            query = "UPDATE AreaOrganizacional SET idUsuario = @idUsuario WHERE idArea = @idArea"

            ReDim cmds(1)
            cmds(0) = New CmdParameter("@idArea", id)
            cmds(1) = New CmdParameter("@idUsuario", idUsuario)

            db.ExecuteCommand(query, CommandType.Text, cmds)
        End Sub



    End Class


End Namespace
