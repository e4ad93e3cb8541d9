' Reads and writes economic-sector rows for the business layer, mostly returning them as a typed
' DsSectorEconomico whose TblSectorEconomico table receives query results by merge. Read methods
' each fetch an IDataBase from LocalizadorAccesoDatos and run a parameterized text query. The save
' path instead uses the IDataBase passed in by the caller and hands it on to the insert or update
' method. GuardarSectorEconomico chooses between those two from row 0 of the table, and both write
' the resulting id into that row and return it as an Object.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos

Namespace audConfiguracionEmpresa

Public Class audDaoSectorEconomico
    Implements IaudDaoSectorEconomico
    Public Function ConsultarSectorPlaneacionExternasPrograma(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoSectorEconomico.ConsultarSectorPlaneacionExternasPrograma
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsSectorE As DsSectorEconomico
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        ' Lists each sector present among the companies selected in the annual program plan for
        ' one company and fiscal year, with its name. DISTINCT keeps one row per sector when
        ' several selected companies share it.
        Sql = "  SELECT DISTINCT EmpresasSeleccionadasPlanAnualPrograma.idSector" & _
              ",SectorEconomico.nombreSector " & _
              " FROM EmpresasSeleccionadasPlanAnualPrograma " & _
              "  INNER JOIN SectorEconomico ON SectorEconomico.idSector=EmpresasSeleccionadasPlanAnualPrograma.idSector " & _
              " WHERE EmpresasSeleccionadasPlanAnualPrograma.idEmpresa=@idEmpresa " & _
              " AND EmpresasSeleccionadasPlanAnualPrograma.annoFiscal=@annoFiscal "

        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        CmdParameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        dsSectorE = New DsSectorEconomico
        Ds = New DataSet
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)

        dsSectorE.TblSectorEconomico.Merge(Ds.Tables(0))

        Return dsSectorE
    End Function

    Public Function ConsultarSectorPlaneacionExternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoSectorEconomico.ConsultarSectorPlaneacionExternas
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsSectorE As DsSectorEconomico
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        ' Same lookup over EmpresasSeleccionadasPlanAnual. The sector id is selected from both
        ' joined tables, and the join condition guarantees the two columns carry the same value on
        ' every row.
        Sql = "  SELECT DISTINCT SectorEconomico.idSector" & _
              ",EmpresasSeleccionadasPlanAnual.idSector" & _
              ",SectorEconomico.nombreSector " & _
              " FROM EmpresasSeleccionadasPlanAnual " & _
              "  INNER JOIN SectorEconomico ON SectorEconomico.idSector=EmpresasSeleccionadasPlanAnual.idSector " & _
              " WHERE EmpresasSeleccionadasPlanAnual.idEmpresa=@idEmpresa " & _
              " AND EmpresasSeleccionadasPlanAnual.annoFiscal=@annoFiscal "

        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
        CmdParameters(1) = New CmdParameter("@annoFiscal", annoFiscal)
        dsSectorE = New DsSectorEconomico
        Ds = New DataSet
        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)

        dsSectorE.TblSectorEconomico.Merge(Ds.Tables(0))

        Return dsSectorE
    End Function
    ' Cargar la colección
    Public Function ConsultarSectorEconomico() As Com.Alvozo.LogicaNegocio.DsSectorEconomico Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoSectorEconomico.ConsultarSectorEconomico
        ' Reads the whole SECTORECONOMICO table with the parameterless ExecuteQuery overload, so
        ' the result has no filter or ordering and grows with the table.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sectorE As DsSectorEconomico
        Dim Ds As DataSet
        Dim Sql As String

        Sql = "SELECT * FROM SECTORECONOMICO"

        sectorE = New DsSectorEconomico
        Ds = New DataSet

        db.ExecuteQuery(Ds, Sql, CommandType.Text)
        sectorE.TblSectorEconomico.Merge(Ds.Tables(0))

        Return sectorE
    End Function


    ''' <summary>
    ''' Uses only row 0, which must exist. A null, zero or negative idSector inserts and a positive
    ''' one updates, so idSector 0 creates a sector and idSector 4 rewrites sector 4. The caller's
    ''' db is passed through, so both branches run on the database object the caller chose.
    ''' </summary>
    Public Function GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Object Implements IaudDaoSectorEconomico.GuardarSectorEconomico
        If Not sectorE.TblSectorEconomico(0).IsidSectorNull Then
            If sectorE.TblSectorEconomico(0).idSector > 0 Then
                Return ActualizarSectorEconomico(sectorE, db)
            Else
                Return InsertarSectorEconomico(sectorE, db)
            End If
        Else
            Return InsertarSectorEconomico(sectorE, db)
        End If
    End Function
    Public Function InsertarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Object
        Dim Sql As String
        Dim CmdParameters() As CmdParameter
        Dim idSectorE As Integer

        ' The trailing SELECT SCOPE_IDENTITY() returns, in the same batch, the identity value
        ' generated by this insert, which ExecuteScalar hands back.
        Sql = "INSERT INTO SECTORECONOMICO(" & _
                "NOMBRESECTOR, " & _
                "DESCRIPCIONSECTOR" & _
              ")" & _
              "VALUES(" & _
                "@NOMBRESECTOR, " & _
                "@DESCRIPCIONSECTOR" & _
              "); " & _
              "SELECT SCOPE_IDENTITY(); "

        ReDim CmdParameters(1)
        CmdParameters(0) = New CmdParameter("@NOMBRESECTOR", sectorE.TblSectorEconomico(0).nombreSector)
        CmdParameters(1) = New CmdParameter("@DESCRIPCIONSECTOR", sectorE.TblSectorEconomico(0).descripcionSector)
        ' The scalar result is assigned to an Integer variable and so converted implicitly. It is
        ' then written into row 0, so the caller's dataset holds the new key without a reload.
        idSectorE = db.ExecuteScalar(Sql, CommandType.Text, CmdParameters)
        sectorE.TblSectorEconomico(0).idSector = idSectorE
        Return idSectorE
    End Function
    Public Function ActualizarSectorEconomico(ByVal sectorE As DsSectorEconomico, ByVal db As IDataBase) As Object
        Dim Sql As String
        Dim CmdParameters() As CmdParameter
        Dim idSectorE As Integer

        ' Overwrites name and description of the sector whose IDSECTOR matches row 0. If none
        ' matches, nothing changes and the same id is still returned.
        Sql = "UPDATE SECTORECONOMICO SET " & _
              "NOMBRESECTOR = @NOMBRESECTOR, " & _
              "DESCRIPCIONSECTOR = @DESCRIPCIONSECTOR " & _
              "WHERE IDSECTOR = @IDSECTOR"

        ReDim CmdParameters(2)
        CmdParameters(0) = New CmdParameter("@IDSECTOR", sectorE.TblSectorEconomico(0).idSector)
        CmdParameters(1) = New CmdParameter("@NOMBRESECTOR", sectorE.TblSectorEconomico(0).nombreSector)
        CmdParameters(2) = New CmdParameter("@DESCRIPCIONSECTOR", sectorE.TblSectorEconomico(0).descripcionSector)
        db.ExecuteCommand(Sql, CommandType.Text, CmdParameters)
        ' The returned id comes from the row itself, not from the database.
        idSectorE = sectorE.TblSectorEconomico(0).idSector
        sectorE.TblSectorEconomico(0).idSector = idSectorE
        Return idSectorE
    End Function

    ' Carga los datos en la colección.
    Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico Implements IaudDaoSectorEconomico.CargarSectorEconomico
        ' Fetches the sector with the given id; an id with no row gives a query result with no
        ' rows, so the returned table has none.
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sectorE As DsSectorEconomico
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        Sql = "SELECT * FROM SECTORECONOMICO WHERE IDSECTOR = @IDSECTOR"

        sectorE = New DsSectorEconomico
        Ds = New DataSet

        ReDim CmdParameters(0)
        CmdParameters(0) = New CmdParameter("@IDSECTOR", idSectorE)

        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        sectorE.TblSectorEconomico.Merge(Ds.Tables(0))

        Return sectorE
    End Function

    ''' <summary>
    ''' Matches the name by equality, not by pattern, and returns only the typed table rather than
    ''' the whole dataset. If several sectors share a name, all of them are returned, so a caller
    ''' checking for an existing name can test the row count.
    ''' </summary>
    Public Function ObtenerSectorEPorNombre(ByVal nombre As String) As DsSectorEconomico.TblSectorEconomicoDataTable Implements IaudDaoSectorEconomico.ObtenerSectorEPorNombre
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim datosSector As DsSectorEconomico
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        Sql = "SELECT * FROM SectorEconomico WHERE nombreSector = @nombre"

        datosSector = New DsSectorEconomico
        Ds = New DataSet

        ReDim CmdParameters(0)
        CmdParameters(0) = New CmdParameter("@nombre", nombre)

        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        datosSector.TblSectorEconomico.Merge(Ds.Tables(0))

        Return datosSector.TblSectorEconomico
    End Function

    Public Function ConsultarSectoresEconomicosAuditadosPorEmpresa(ByVal idEmpresa As Integer) As DsSectorEconomico Implements IaudDaoSectorEconomico.ConsultarSectoresEconomicosAuditadosPorEmpresa
        Dim db As IDataBase
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim datosSector As DsSectorEconomico
        Dim Ds As DataSet
        Dim CmdParameters() As CmdParameter
        Dim Sql As String

        ' Uses a comma join with the pairing in the WHERE clause to return the sectors of every
        ' company whose idEmpresaAuditora equals the given id. DISTINCT s.* collapses repeats when
        ' several such companies belong to the same sector.
        Sql = "SELECT DISTINCT s.* FROM SectorEconomico s, Empresa e WHERE e.idEmpresaAuditora = @idEmpresa AND e.idSector = s.idSector"

        datosSector = New DsSectorEconomico
        Ds = New DataSet

        ReDim CmdParameters(0)
        CmdParameters(0) = New CmdParameter("@idEmpresa", idEmpresa)

        db.ExecuteQuery(Ds, Sql, CommandType.Text, CmdParameters)
        datosSector.TblSectorEconomico.Merge(Ds.Tables(0))

        Return datosSector

    End Function


End Class
End Namespace
