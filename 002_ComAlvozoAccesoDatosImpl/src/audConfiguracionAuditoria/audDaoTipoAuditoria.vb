' Reads and writes audit-type rows in the TipoAuditoria table for the business layer. Each method
' builds a parameterized SQL text command and runs it through an IDataBase. Query methods get
' their own database object from LocalizadorAccesoDatos and execute into a plain DataSet. They
' then either return that DataSet or merge its first table into a new typed DsTiposAuditoria.
' Saving goes through GuardarTipoAuditorias, which looks only at row 0 of the typed table and
' sends it to the private insert or update helper; the insert writes the generated key back into
' that row so the caller sees the new id.
Imports Com.Alvozo.AccesoDatos.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace audConfiguracionAuditoria

Public Class audDaoTipoAuditoria
    Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoTipoAuditoria


    ''' <summary>
    ''' Lists each audit type that has work selected for prioritization for one company and fiscal
    ''' year; DISTINCT collapses repeated selections of the same type into one row. The extra
    ''' listaTipoAuditoria column joins id and name for display, so type 5 named Interna yields "5 -
    ''' Interna". The rows are merged into the typed TipoAuditoria table before it is returned.
    ''' </summary>
    Public Function ConsultarTipoAuditoriaPlaneacionInternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoTipoAuditoria.ConsultarTipoAuditoriaPlaneacionInternas
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim DsTiposAuditoria As DsTiposAuditoria
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        Sql = "  SELECT DISTINCT TrabajoAuditoriaSeleccionadoparaPriorizar.idTipoAuditoria" & _
                    ",TipoAuditoria.NombreAuditoria " & _
                    " ,CAST(TipoAuditoria.idtipoAuditoria as VARCHAR) + ' - '+ TipoAuditoria.nombreAuditoria as listaTipoAuditoria " & _
                    " FROM TrabajoAuditoriaSeleccionadoparaPriorizar " & _
                        "  INNER JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria=TrabajoAuditoriaSeleccionadoparaPriorizar.idTipoAuditoria  " & _
                        " WHERE TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa=@idEmpresa  " & _
                        " AND TrabajoAuditoriaSeleccionadoparaPriorizar.annoFiscal=@annoFiscal "

        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        CmdParameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        DsTiposAuditoria = New DsTiposAuditoria
        Ds = New DataSet
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)

        DsTiposAuditoria.TipoAuditoria.Merge(Ds.Tables(0))

        Return DsTiposAuditoria
    End Function

    Public Function ConsultarTipoAuditoriadelIdTipoEstudio(ByVal idTipoEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoTipoAuditoria.ConsultarTipoAuditoriadelIdTipoEstudio
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim DsTiposAuditoria As DsTiposAuditoria
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String
        ' Passing DBNull makes IsNull return the column itself, so the condition becomes
        ' idTipoEstudio = idTipoEstudio. That matches every row whose idTipoEstudio is not NULL,
        ' while a real value filters to that study type.
        Sql = "SELECT * FROM TipoAuditoria WHERE idTipoEstudio = IsNull(@idTipoEstudio, idTipoEstudio) "
        DsTiposAuditoria = New DsTiposAuditoria
        Ds = New DataSet
        ReDim CmdParameters(0)
        ' Zero is the no-filter signal: with idTipoEstudio 0 the method returns all audit types
        ' that have a study type, and with 3 only those of study type 3.
        If (idTipoEstudio = 0) Then
            CmdParameters(0) = New CmdParameter("@idTipoEstudio", System.DBNull.Value)
        Else
            CmdParameters(0) = New CmdParameter("@idTipoEstudio", idTipoEstudio)
        End If
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        DsTiposAuditoria.TipoAuditoria.Merge(Ds.Tables(0))
        Return DsTiposAuditoria
    End Function

    Public Function ConsultarTipoAuditoriaPorid(ByVal idTipoAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoTipoAuditoria.ConsultarTipoAuditoriaPorid
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim DsTiposAuditoria As DsTiposAuditoria
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String
        ' Same optional-filter pattern keyed on idTipoAuditoria. An id of 0 becomes DBNull and
        ' returns every row with a non-null id; any other value returns only the rows with that
        ' id.
        Sql = "SELECT * FROM TipoAuditoria WHERE idTipoAuditoria = IsNull(@idTipoAuditoria, idTipoAuditoria) "
        DsTiposAuditoria = New DsTiposAuditoria
        Ds = New DataSet
        ReDim CmdParameters(0)
        If (idTipoAuditoria = 0) Then
            CmdParameters(0) = New CmdParameter("@idTipoAuditoria", System.DBNull.Value)
        Else
            CmdParameters(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        End If
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        DsTiposAuditoria.TipoAuditoria.Merge(Ds.Tables(0))
        Return DsTiposAuditoria
    End Function


    ''' <summary>
    ''' Chooses between update and insert from row 0 of the typed table. A null or non-positive
    ''' idTipoAuditoria means a new record and a positive one an existing record, so id 0 inserts
    ''' and id 12 updates record 12. The table must hold at least one row, since row 0 is read
    ''' unconditionally; any further rows are ignored. Both branches return the affected record's
    ''' id.
    ''' </summary>
    Public Function GuardarTipoAuditorias(ByVal TipoAuditoria As DsTiposAuditoria, ByVal db As IDataBase) As Integer Implements IaudDaoTipoAuditoria.GuardarTipoAuditorias
        If Not TipoAuditoria.TipoAuditoria(0).IsidTipoAuditoriaNull Then
            If TipoAuditoria.TipoAuditoria(0).idTipoAuditoria > 0 Then
                Return ActualizarTipoAuditoria(TipoAuditoria)
            Else
                Return InsertarTipoAuditoria(TipoAuditoria)
            End If
        Else
            Return InsertarTipoAuditoria(TipoAuditoria)
        End If

    End Function

    Private Function InsertarTipoAuditoria(ByVal TipoAuditoria As DsTiposAuditoria) As Integer
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Sql As String
        Dim CmdParameters() As CmdParameter
        Dim idTipoAuditoria As Integer
        ' The batch inserts name and description and fixes proceso at 0 and seguimiento at 1 for
        ' every new type. It then selects SCOPE_IDENTITY(), so the same round trip returns the
        ' identity generated by this insert. Because seguimiento starts at 1, a freshly inserted
        ' type is left out of ListarTipoAuditoriaSinSeguimiento.
        Sql = "INSERT INTO TipoAuditoria (nombreAuditoria, descripcionAuditoria, proceso, seguimiento) VALUES(@nombreAuditoria,@descripcionAuditoria, 0, 1); SELECT SCOPE_IDENTITY(); "

        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@nombreAuditoria", TipoAuditoria.TipoAuditoria(0).NombreAuditoria)
        CmdParameters(1) = New CmdParameter("@descripcionAuditoria", TipoAuditoria.TipoAuditoria(0).descripcionAuditoria)

        ' SCOPE_IDENTITY() yields a numeric value, so CInt converts it before it is stored back
        ' into row 0 and returned.
        idTipoAuditoria = CInt(db.ExecuteScalar(Sql, CommandType.Text, CmdParameters))
        TipoAuditoria.TipoAuditoria(0).idTipoAuditoria = idTipoAuditoria
        Return idTipoAuditoria
    End Function

    Private Function ActualizarTipoAuditoria(ByVal TipoAuditoria As DsTiposAuditoria) As Integer
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Sql As String
        Dim CmdParameters() As CmdParameter

        ' Only name and description are rewritten; proceso and seguimiento keep their stored
        ' values, and an id with no matching row changes nothing.
        Sql = "UPDATE TipoAuditoria " & _
                                  "SET nombreAuditoria = @nombreAuditoria, " & _
                                  "descripcionAuditoria = @descripcionAuditoria " & _
                                  "WHERE idTipoAuditoria = @idTipoAuditoria"
        ReDim CmdParameters(2)
        CmdParameters(0) = New CmdParameter("@idTipoAuditoria", TipoAuditoria.TipoAuditoria(0).idTipoAuditoria)
        CmdParameters(1) = New CmdParameter("@nombreAuditoria", TipoAuditoria.TipoAuditoria(0).NombreAuditoria)
        CmdParameters(2) = New CmdParameter("@descripcionAuditoria", TipoAuditoria.TipoAuditoria(0).descripcionAuditoria)
        db.ExecuteCommand(Sql, CommandType.Text, CmdParameters)

        ' Returns the id already held in the row, not a value read back from the database.
        Return TipoAuditoria.TipoAuditoria(0).idTipoAuditoria
    End Function


    ''' <summary>
    ''' Runs on the IDataBase supplied by the caller rather than one from the locator, so the caller
    ''' decides which database object executes the delete.
    ''' </summary>
    Public Sub EliminarTipoAuditoria(ByVal id As Integer, ByVal db As IDataBase) Implements IaudDaoTipoAuditoria.EliminarTipoAuditoria
        Dim Sql As String
        Dim CmdParameters() As CmdParameter

        Sql = "DELETE FROM TipoAuditoria  " & _
              "WHERE idTipoAuditoria = @idTipoAuditoria"
        ReDim CmdParameters(0)
        CmdParameters(0) = New CmdParameter("@idTipoAuditoria", id)
        db.ExecuteCommand(Sql, CommandType.Text, CmdParameters)
    End Sub

    Public Function ListarTipoAuditoriaSinSeguimiento(ByVal idTipoAuditoria As String) As DataSet Implements IaudDaoTipoAuditoria.ListarTipoAuditoriaSinSeguimiento
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String
        ' Combines the optional id filter with seguimiento = 0 and returns an untyped DataSet
        ' instead of the typed one.
        Sql = "SELECT * FROM TipoAuditoria WHERE idTipoAuditoria = IsNull(@idTipoAuditoria, idTipoAuditoria) AND seguimiento = 0 "
        Ds = New DataSet
        ReDim CmdParameters(0)
        ' The id arrives as a string. An empty string, or Nothing, which VB's = treats as equal to
        ' "", becomes DBNull and lists every type with seguimiento 0. Any other text is passed
        ' through for the database to compare against idTipoAuditoria.
        If (idTipoAuditoria = "") Then
            CmdParameters(0) = New CmdParameter("@idTipoAuditoria", System.DBNull.Value)
        Else
            CmdParameters(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        End If
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        Return Ds
    End Function

    Public Function NombreAuditoriaPorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements IaudDaoTipoAuditoria.NombreAuditoriaPorEstudio
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String
        ' Finds audit types reachable from objectives selected for one company and study, joining
        ' TipoAuditoria to ObjetivoAuditoria by type and then to ObjetivoSeleccionados by
        ' objective. DISTINCT is needed because a type with several selected objectives would
        ' otherwise appear once per objective.
        Sql = "SELECT DISTINCT TipoAuditoria.* " & _
              "FROM TipoAuditoria " & _
              "INNER JOIN ObjetivoAuditoria On ObjetivoAuditoria.idtipoAuditoria = TipoAuditoria.idTipoAuditoria " & _
              "INNER JOIN ObjetivoSeleccionados ON ObjetivoSeleccionados.idObjetivoAuditoria = ObjetivoAuditoria.idObjetivoAuditoria " & _
              "WHERE ObjetivoSeleccionados.IdEmpresa = @idEmpresa " & _
              "AND ObjetivoSeleccionados.idEstudio = @idEstudio "
        Ds = New DataSet
        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        CmdParameters(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        Return Ds
    End Function
End Class
End Namespace
